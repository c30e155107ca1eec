' Describes one column of a data table for editing in a property grid and for saving. It holds a
' display name, an identifier, whether its cells hold answers, a width as a percent and in units,
' and a height. It also holds an alignment and a background color, with a flag that lets them
' override row settings. The Browsable, Category, DisplayName, Description and Telerik RadRange
' attributes only tell the grid what to show and which range to offer; the setters themselves
' store any value. Persistence goes through XmlUtilities: WriteXml wraps the properties in a
' "Column" element, and ReadXml fills this instance back from an iterator.
Imports System.ComponentModel
Imports System.Xml.XPath
Imports System.Xml
Imports Telerik.WinControls.UI

<Serializable()>
Public Class TableDataColumn
    Implements ICloneable, IWriteRead, IDisposable

#Region "Variables and Properties"

    ''' <summary>
    ''' Hidden from the grid and stored without any bounds check.
    ''' </summary>
    Private _index As Integer
    <Browsable(False)>
    Public Property Index() As Integer
        Get
            Return _index
        End Get
        Set(ByVal value As Integer)
            _index = value
        End Set
    End Property

    Private _name As String = String.Empty
    <Browsable(True)>
    <CategoryAttribute("01Column")>
    <DisplayName("Name")>
    <Description("Sets the column name.")>
    Public Property Name() As String
        Get
            Return _name
        End Get
        Set(ByVal value As String)
            _name = value
        End Set
    End Property

    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ''Identifier is the primary way the items in the column
    ''will be connected back to the other portions of the program.
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Private _identifier As String = String.Empty
    ''' <summary>
    ''' Hidden from the grid, so the identifier can't be edited there, unlike Name.
    ''' </summary>
    <Browsable(False)>
    Public Property Identifier() As String
        Get
            Return _identifier
        End Get
        Set(ByVal value As String)
            _identifier = value
        End Set
    End Property

    Private _isAnswerColumn As Boolean
    <Browsable(True)>
    <CategoryAttribute("01Column")>
    <DisplayName("Answer Column")>
    <Description("Determines whether text items in the column are answers.")>
    Public Property IsAnswerColumn() As Boolean
        Get
            Return _isAnswerColumn
        End Get
        Set(ByVal value As Boolean)
            _isAnswerColumn = value
        End Set
    End Property

    Private _overrideRowSettings As Boolean
    <Browsable(True)>
    <CategoryAttribute("01Column")>
    <DisplayName("Override Row Settings")>
    <Description("Determines whether the column settings (alignment and background color) will override row settings. By default, row settings will always override column settings unless this option is selected.")>
    Public Property OverrideRowSettings() As Boolean
        Get
            Return _overrideRowSettings
        End Get
        Set(ByVal value As Boolean)
            _overrideRowSettings = value
        End Set
    End Property

    ''' <summary>
    ''' The default of 10 sits at the bottom of the RadRange of 10 to 100; code that sets the
    ''' property directly is not held to that range.
    ''' </summary>
    Private _percentWidth As Integer = 10
    <Browsable(True)>
    <CategoryAttribute("01Column")>
    <DisplayName("Width as Percent")>
    <Description("Sets the width of the column as a percent. Range 10 to 100.")>
    <RadRange(10, 100)>
    Public Property PercentWidth() As Integer
        Get
            Return _percentWidth
        End Get
        Set(ByVal value As Integer)
            _percentWidth = value

        End Set
    End Property

    ''' <summary>
    ''' Not browsable, so its RadRange and Description show nowhere in the grid; the default of 50
    ''' is the lower bound that both of them give.
    ''' </summary>
    Private _width As Integer = 50
    <Browsable(False)>
    <CategoryAttribute("01Column")>
    <DisplayName("Width")>
    <Description("Sets the width of the column. Range 50 to 200.")>
    <RadRange(50, 400)>
    Public Property Width() As Integer
        Get
            Return _width
        End Get
        Set(ByVal value As Integer)
            _width = value

        End Set
    End Property

    Private _height As Integer
    <Browsable(False)>
    Public Property Height() As Integer
        Get
            Return _height
        End Get
        Set(ByVal value As Integer)
            _height = value
        End Set
    End Property

    Private _textAlignment As Enumerations.TableAlignmentEnumeration = Enumerations.TableAlignmentEnumeration.Left
    <Browsable(True)>
    <CategoryAttribute("01Column")>
    <DisplayName("Text Alignment")>
    <Description("Sets the alignment of text within the column cells." & vbCrLf & vbCrLf &
            "Note: The Override Row Settings option must be enabled for this option to take effect.")>
    Public Property TextAlignment() As Enumerations.TableAlignmentEnumeration
        Get
            Return _textAlignment
        End Get
        Set(ByVal value As Enumerations.TableAlignmentEnumeration)
            _textAlignment = value
        End Set
    End Property

    Private _backgroundColor As Color = Color.White
    <Browsable(True)>
    <CategoryAttribute("01Column")>
    <DisplayName("Background Color")>
    <Description("Specifies the background color for the column. Press the ellipsis button to display the color selection dialog." & vbCrLf & vbCrLf &
            "Note: The Override Row Settings option must be enabled for this option to take effect.")>
    Public Property BackgroundColor() As Color
        Get
            Return _backgroundColor
        End Get
        Set(ByVal value As Color)
            _backgroundColor = value
        End Set
    End Property

#End Region

#Region "Sub New"

#End Region


#Region "Methods"

    Public Function Clone() As Object Implements System.ICloneable.Clone

        ' Every field is a string, Integer, Boolean, enum or Color, and strings are immutable, so
        ' the shallow copy is independent; it also keeps the same Index and Identifier as the
        ' source.
        Dim newClass As TableDataColumn = MemberwiseClone()
        Return newClass

    End Function

    Public Sub ReadXml(myIterator As XPathNodeIterator) Implements IWriteRead.ReadXml

        ' A Nothing iterator leaves every property at its current value.
        If myIterator IsNot Nothing Then

            XmlUtilities.ReadProperties(myIterator, Me)

        End If

    End Sub

    Friend Function WriteXml(myWriter As XmlWriter) As XmlWriter Implements IWriteRead.WriteXml

        ' The writer must not be Nothing; start, properties and end must run in this order so the
        ' properties land inside the Column element.
        myWriter.WriteStartElement("Column")
        myWriter = XmlUtilities.WriteProperties(myWriter, Me, String.Empty)
        myWriter.WriteEndElement()
        ' Returns the writer handed back by XmlUtilities.WriteProperties, which is the one the end
        ' element was written to.
        Return myWriter

    End Function

#End Region '' Methods

#Region "IDisposable Support"

    Private disposedValue As Boolean ' To detect redundant calls

    ' IDisposable
    Protected Overridable Sub Dispose(disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
            End If
        End If
        ' Set even when disposing is False; nothing is released, so Dispose may be called any
        ' number of times.
        Me.disposedValue = True
    End Sub

    ' This code added by Visual Basic to correctly implement the disposable pattern.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(disposing As Boolean) above.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

#End Region ''disposable pattern

End Class
