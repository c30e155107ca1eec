' Holds the settings for a border: its color, line width, rounded corners and which sides are
' shown. The attributes let a Telerik property grid group, describe and edit these settings.
' WriteProperties saves the settings as an XML element named by the caller and nests a BorderSides
' element inside it. ReadProperties finds that element under the current node and reads both parts
' back in the same order. BorderSides keeps its All flag tied to the four side flags.
Imports System.ComponentModel
Imports System.Xml
Imports Telerik.WinControls
Imports Telerik.WinControls.UI
Imports Telerik.WinControls.UI.Data

Public Class BorderProperties3
    Implements IDisposable

#Region "New File Properties  "
    <Category("Border")>
    <DisplayName("00Color")>
    <Description("The color used to display the border. Press the ellipsis button to display the color selection dialog.")>
    <Browsable(True)>
    Public Property Color As Color = Color.Black

    <Category("Border")>
    <DisplayName("01Line Width")>
    <Description("Determines the width of the border line. Valid values: 1 to 10.")>
    <Browsable(True)>
    <Telerik.WinControls.UI.RadRange(1, 10)>
    Public Property LineWidth As Integer = 1

    <Category("Border")>
    <DisplayName("02Rounded")>
    <Description("Determines whether the corners of the border are rounded.")>
    <Browsable(True)>
    Public Property Rounded As Boolean

    <Category("Border")>
    <DisplayName("03Border Sides")>
    <Description("Sets border visibility.")>
    <TypeConverter(GetType(Properties.TypeConverters.MyTypeConverter))>
    Public Property MyBorderSides As New BorderSides

#End Region

#Region "  Constructors  "
    Public Sub New()
    End Sub

#End Region

#Region "  Internal Methods  "
    ''' <summary>
    ''' A Nothing writer is returned unchanged and nothing is written. Otherwise the prefix is used
    ''' as the local name of the wrapping element, and the same writer is returned so callers can
    ''' chain calls.
    ''' </summary>
    Friend Function WriteProperties(writer As System.Xml.XmlWriter, prefix As String) As Xml.XmlWriter
        If writer IsNot Nothing Then
            writer.WriteStartElement(prefix, "http://www.zallalor.com")
            writer = XmlUtilities.WriteProperties(writer, Me, String.Empty)
            writer = Me.MyBorderSides.WriteProperties(writer)
            writer.WriteEndElement()
        End If
        Return writer
    End Function
    ''' <summary>
    ''' The iterator must be positioned on the parent of the element that WriteProperties wrote,
    ''' with the same prefix as its name. The method returns True in every case.
    ''' </summary>
    Friend Function ReadProperties(iterator As Xml.XPath.XPathNodeIterator, prefix As String) As Boolean
        Dim child As Xml.XPath.XPathNodeIterator = iterator.Current.SelectChildren(prefix, "http://www.zallalor.com")
        child.MoveNext()
        XmlUtilities.ReadProperties(child, Me)
        ' The same child node feeds both reads, because BorderSides was written inside this
        ' element.
        Me.MyBorderSides.ReadProperties(child)
        Return True
    End Function
#End Region

#Region "IDisposable Support"
    Private disposedValue As Boolean ' To detect redundant calls

    ' IDisposable
    Protected Overridable Sub Dispose(disposing As Boolean)
        ' Only the flag is updated, since neither branch releases anything.
        If Not Me.disposedValue Then
            If disposing Then
            End If
        End If
        Me.disposedValue = True
    End Sub

    ' This code added by Visual Basic to correctly implement the disposable pattern.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(disposing As Boolean) above.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region

End Class

''' <summary>
''' One visibility flag for each side, plus an All flag that sets all four sides at once. It reads
''' and writes itself as a BorderSides element.
''' </summary>
Public Class BorderSides
    Implements IDisposable

#Region " Properties "
    <Category("Border")>
    <DisplayName("00All")>
    <Browsable(True)>
    Public Property All As Boolean
        Get
            Return _all
        End Get
        Set(value As Boolean)
            _all = value
            _left = value
            _right = value
            _top = value
            _bottom = value
        End Set
    End Property
    ''' <summary>
    ''' This starts False even though Top and Bottom start True, because Left and Right start False.
    ''' </summary>
    Private _all As Boolean

    <Category("Border")>
    <DisplayName("01Left")>
    <Browsable(True)>
    Public Property Left As Boolean
        Get
            Return _left
        End Get
        Set(value As Boolean)
            _left = value
            If value = False Then
                _all = False
            End If
        End Set
    End Property
    Private _left As Boolean

    <Category("Border")>
    <DisplayName("02Right")>
    <Browsable(True)>
    Public Property Right As Boolean
        Get
            Return _right
        End Get
        Set(value As Boolean)
            _right = value
            If value = False Then
                _all = False
            End If
        End Set
    End Property
    Private _right As Boolean

    <Category("Border")>
    <DisplayName("03Top")>
    <Browsable(True)>
    Public Property Top As Boolean
        Get
            Return _top
        End Get
        Set(value As Boolean)
            _top = value
            If value = False Then
                _all = False
            End If
        End Set
    End Property
    ''' <summary>
    ''' By default only the top and bottom sides are shown.
    ''' </summary>
    Private _top As Boolean = True

    <Category("Border")>
    <DisplayName("04Bottom")>
    <Browsable(True)>
    Public Property Bottom As Boolean
        Get
            Return _bottom
        End Get
        Set(value As Boolean)
            _bottom = value
            If value = False Then
                _all = False
            End If
        End Set
    End Property
    Private _bottom As Boolean = True
#End Region

#Region " Internal Methods "
    ''' <summary>
    ''' Writes a nested element named BorderSides. A Nothing writer is passed back unchanged.
    ''' </summary>
    Friend Function WriteProperties(writer As System.Xml.XmlWriter) As Xml.XmlWriter
        If writer IsNot Nothing Then
            writer.WriteStartElement("BorderSides", "http://www.zallalor.com")
            writer = XmlUtilities.WriteProperties(writer, Me, String.Empty)
            writer.WriteEndElement()
        End If
        Return writer
    End Function
    Friend Function ReadProperties(iterator As Xml.XPath.XPathNodeIterator) As Boolean
        ' A clone is passed so the caller's iterator position is not moved. The element name
        ' matches the one WriteProperties writes.
        XmlUtilities.ReadProperties(iterator.Clone, Me, "BorderSides")
        Return True
    End Function
#End Region

#Region "IDisposable Support"
    Private disposedValue As Boolean ' To detect redundant calls

    ' IDisposable
    Protected Overridable Sub Dispose(disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
            End If
        End If
        Me.disposedValue = True
    End Sub

    ' This code added by Visual Basic to correctly implement the disposable pattern.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(disposing As Boolean) above.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region

End Class
