' Holds the display settings for a word bank: visibility, top padding, column layout, font and
' color, each tagged with property-grid attributes for editing. The font is kept in two linked
' forms, a Font object and an editable string, and each of the two font setters keeps the other
' form in step. WriteProperties and ReadProperties move the settings to and from an XML element
' named FBWordBank through XmlUtilities.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Xml
Imports System.Xml.Serialization
Imports ZallaLor.RalleFen.Enumerations
Imports Telerik.WinControls.UI

Public Class WordBankProperties
    Implements IDisposable, ICloneable

    Private _wordBankVisible As Boolean
    Private _topPadding As Integer
    Private _columns As AutoColumnEnumeration
    ''' <summary>
    ''' Text form of _wordBankFont in "Name, Size, Style" order; both font setters keep it matched
    ''' to the Font.
    ''' </summary>
    Private _editWordBankFont As String
    Private _wordBankFont As Font
    Private _wordBankColor As Color
    Private disposedValue As Boolean ' To detect redundant calls

    <Browsable(True)>
    <Category("Word Bank")>
    <DisplayName("Show Word Bank")>
    <Description("Determines whether a word bank is provided.")>
    Public Property WordBankVisible() As Boolean
        Get
            Return _wordBankVisible
        End Get
        Set(ByVal value As Boolean)
            _wordBankVisible = value
        End Set
    End Property

    ''' <summary>
    ''' The RadRange attribute gives the editor its 0 to 50 limits; the setter itself stores any
    ''' integer.
    ''' </summary>
    <Browsable(True)>
    <Category("Word Bank")>
    <DisplayName("Top Padding")>
    <Description("Sets the vertical spacing between the text and the word bank in hundredths of an inch. Range 0 to 50.")>
    <RadRange(0, 50)>
    Public Property TopPadding() As Integer
        Get
            Return _topPadding
        End Get
        Set(ByVal value As Integer)
            _topPadding = value
        End Set
    End Property

    <Browsable(True)>
    <Category("Word Bank")>
    <DisplayName("Columns")>
    <Description("Specifies the number of columns the words are displayed in.")>
    Public Property Columns() As AutoColumnEnumeration
        Get
            Return _columns
        End Get
        Set(ByVal value As AutoColumnEnumeration)
            _columns = value
        End Set
    End Property

    <Browsable(True)>
    <Category("Word Bank")>
    <DisplayName("Font")>
    <Description("The font used to display the word bank. Press the ellipsis button to display the font selection dialog. Maximum font size is 48 points.")>
    Public Property EditWordBankFont() As String
        Get
            Return _editWordBankFont
        End Get
        Set(ByVal value As String)
            ' Only a changed string is processed. A string that the font utility turns into a Font
            ' replaces both fields. Otherwise the old font stays and the text is rebuilt from it,
            ' so the invalid entry is reverted. For example, a 12-point bold font gives its name
            ' followed by ", 12, Bold". A bold italic font gives ", 12, Bold, Italic", because
            ' FontStyle is a flags enumeration.
            If _editWordBankFont <> value Then
                Dim newFont As Font = FontUtilities.GetFontFromPropertyString(value)
                If Not newFont Is Nothing Then
                    _editWordBankFont = value
                    _wordBankFont = newFont
                Else
                    If Not _wordBankFont Is Nothing Then
                        _editWordBankFont = _wordBankFont.Name & ", " & _wordBankFont.Size & ", " & _wordBankFont.Style.ToString()
                    Else
                        _editWordBankFont = String.Empty
                    End If
                End If
            End If
        End Set
    End Property

    ''' <summary>
    ''' Hidden from the grid and marked XmlIgnore, so the string in EditWordBankFont is the form
    ''' that is edited.
    ''' </summary>
    <Browsable(False)>
    <XmlIgnore>
    Public Property WordBankFont() As Font
        Get
            Return _wordBankFont
        End Get
        Set(ByVal value As Font)
            ' Nothing clears the string form to empty. Any other font is described in the same
            ' "Name, Size, Style" form that the EditWordBankFont setter falls back to.
            _wordBankFont = value
            If Not _wordBankFont Is Nothing Then
                _editWordBankFont = _wordBankFont.Name & ", " & _wordBankFont.Size & ", " & _wordBankFont.Style.ToString()
            Else
                _editWordBankFont = String.Empty
            End If
        End Set
    End Property

    <Browsable(True)>
    <Category("Word Bank")>
    <DisplayName("Color")>
    <Description("The color used to display the word bank. Press the ellipsis button to display the color selection dialog.")>
    Public Property WordBankColor() As Color
        Get
            Return _wordBankColor
        End Get
        Set(ByVal value As Color)
            _wordBankColor = value
        End Set
    End Property

    Public Sub New()
        ' Set defaults.
        _wordBankVisible = True
        ' The default of 20 hundredths of an inch gives 0.20 inch of spacing.
        _topPadding = 20
        _columns = AutoColumnEnumeration.Auto
        _editWordBankFont = String.Empty
        _wordBankColor = Color.Black
        ' This is set through the property, after the string is emptied, so the string form is
        ' rebuilt from the returned font. If that call returns Nothing, the string stays empty.
        WordBankFont = FontUtilities.GetInitialDefaultFont(12)
    End Sub

    ''' <summary>
    ''' A Nothing writer is returned as it is, with nothing written; otherwise the properties go
    ''' inside one namespaced FBWordBank element.
    ''' </summary>
    Friend Function WriteProperties(writer As System.Xml.XmlWriter) As XmlWriter
        If Not writer Is Nothing Then
            ' Write the start element.
            writer.WriteStartElement("FBWordBank", "http://www.zallalor.com")
            ' Write our properties under the object's name.
            writer = XmlUtilities.WriteProperties(writer, Me, String.Empty)
            ' Close the element.
            writer.WriteEndElement()
        End If
        Return writer
    End Function

    Friend Function ReadProperties(iterator As XPath.XPathNodeIterator) As Boolean
        ' This reads from a clone of the iterator so the caller's iterator keeps its position. The
        ' result is always True.
        XmlUtilities.ReadProperties(iterator.Clone(), Me, "FBWordBank")
        Return True
    End Function

    ''' <summary>
    ''' MemberwiseClone makes a shallow copy. The Color structure is copied by value, but the clone
    ''' shares the same Font object as this instance.
    ''' </summary>
    Public Function Clone() As Object Implements ICloneable.Clone
        Dim myClone As WordBankProperties = CType(MemberwiseClone, WordBankProperties)
        Return myClone
    End Function

    ''' <summary>
    ''' The class holds nothing of its own to release, so only the flag is set.
    ''' </summary>
    Protected Overridable Sub Dispose(disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
            End If
        End If
        Me.disposedValue = True
    End Sub

    ''' <summary>
    ''' Runs the disposal, then tells the garbage collector not to run a finalizer for this
    ''' instance.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
End Class
