Imports System.ComponentModel
Imports System.Drawing
Imports System.Xml
Imports System.Xml.XPath

Imports Telerik.WinControls.UI

''' <summary>
''' Answer sheet design settings for section titles and divider lines. The attributes drive the
''' property grid, and the same properties are saved together under one Design element.
''' </summary>
Public Class AnswerSheetDesignItemProperties
    Implements IDisposable

#Region "Section Title Properties"

    ''' <summary>
    ''' A new instance exists from construction, so the reader and writer can call into it without a
    ''' null check unless Nothing is assigned through the setter.
    ''' </summary>
    Private st_border As New BorderProperties3
    ''' <summary>
    ''' The leading digits in the category names set the grid order, putting section title settings
    ''' before divider settings.
    ''' </summary>
    <Category("00Section Title")>
    <DisplayName("Border")>
    <Description("Sets border options for the section title.")>
    <TypeConverter(GetType(Properties.TypeConverters.MyTypeConverter))>
    Public Property STBorder() As BorderProperties3
        Get
            Return st_border
        End Get
        Set(ByVal value As BorderProperties3)
            st_border = value
        End Set
    End Property

    Private st_padding As New PaddingProperties2
    <Browsable(True)> ' so it will be included in reset 
    <Category("00Section Title")>
    <DisplayName("Padding")>
    <Description("Sets the amount of padding around the section title.")>
    <TypeConverter(GetType(Properties.TypeConverters.MyTypeConverter))>
    Public Property STPadding() As PaddingProperties2
        Get
            Return st_padding
        End Get
        Set(ByVal value As PaddingProperties2)
            st_padding = value
        End Set
    End Property

#End Region

#Region "Divider Properties"

    Private _dividerColor As Color = Color.Black
    <Browsable(True)> ' so it will be included in reset 
    <Category("01Divider")>
    <DisplayName("Color")>
    <Description("Specifies the color used to display the divider line. Press the ellipsis button to display the color selection dialog.")>
    Public Property DividerColor() As Color
        Get
            Return _dividerColor
        End Get
        Set(ByVal Value As Color)
            _dividerColor = Value
        End Set
    End Property

    ''' <summary>
    ''' The setter stores any integer; the 1 to 10 limit is declared only through RadRange.
    ''' </summary>
    Private _dividerLineWidth As Integer = 1
    ' Include in Reset, but use the design time value not the default
    <Browsable(True)>
    <Category("01Divider")>
    <DisplayName("Width")>
    <Description("Sets the width of the divider line. Range 1 to 10.")>
    <RadRange(1, 10)>
    Public Property DividerLineWidth() As Integer
        Get
            Return Me._dividerLineWidth
        End Get
        Set(ByVal value As Integer)
            Me._dividerLineWidth = value
        End Set
    End Property

    Private _dividerItemSpacing As Boolean
    ' Include in Reset, but use the design time value not the default
    <Browsable(True)>
    <Category("01Divider")>
    <DisplayName("Apply Item Spacing")>
    <Description("Determines whether regular Item Vertical Spacing as set in Layout is applied to the divider.")>
    Public Property DividerItemSpacing() As Boolean
        Get
            Return Me._dividerItemSpacing
        End Get
        Set(ByVal value As Boolean)
            Me._dividerItemSpacing = value
        End Set
    End Property

    ''' <summary>
    ''' As with width, the 0 to 50 limit comes only from RadRange and is not checked in the setter.
    ''' </summary>
    Private _dividerTopPadding As Integer = 10
    ' Include in Reset, but use the design time value not the default
    <Browsable(True)>
    <Category("01Divider")>
    <DisplayName("Top Padding")>
    <Description("Sets extra padding above the divider line. Range 0 to 50.")>
    <RadRange(0, 50)>
    Public Property DividerTopPadding() As Integer
        Get
            Return Me._dividerTopPadding
        End Get
        Set(ByVal value As Integer)
            Me._dividerTopPadding = value
        End Set
    End Property

    Private _dividerBottomPadding As Integer = 10
    ' Include in Reset, but use the design time value not the default
    <Browsable(True)>
    <Category("01Divider")>
    <DisplayName("Bottom Padding")>
    <Description("Sets extra padding below the divider line. Range 0 to 50.")>
    <RadRange(0, 50)>
    Public Property DividerBottomPadding() As Integer
        Get
            Return Me._dividerBottomPadding
        End Get
        Set(ByVal value As Integer)
            Me._dividerBottomPadding = value
        End Set
    End Property

#End Region

    ''' <summary>
    ''' Writes one Design element. With Nothing for the writer, nothing is written and Nothing is
    ''' returned.
    ''' </summary>
    Friend Function WriteProperties(writer As XmlWriter) As XmlWriter
        If writer IsNot Nothing Then
            ' These are the Test properties
            writer.WriteStartElement("Design", "http://www.zallalor.com")
            ' Plain properties go first, then border and padding as named groups. The names
            ' "STBorder" and "STPadding" must match those used in ReadProperties.
            writer = XmlUtilities.WriteProperties(writer, Me, String.Empty)
            ' Write the default border properties.
            writer = Me.STBorder.WriteProperties(writer, "STBorder")
            writer = Me.STPadding.WriteProperties(writer, "STPadding")
            writer.WriteEndElement()
        End If
        Return writer
    End Function

    ''' <summary>
    ''' The iterator must be positioned on the node whose child is the Design element, and only the
    ''' first Design child is used. Always returns True.
    ''' </summary>
    Friend Function ReadProperties(iterator As XPathNodeIterator) As Boolean
        ' These are the TestDesign properties
        Dim designIterator = iterator.Current.SelectChildren("Design", "http://www.zallalor.com")
        designIterator.MoveNext()
        XmlUtilities.ReadProperties(designIterator, Me)

        ' Read from the same Design node the writer nested them in, after the plain properties.
        Me.STBorder.ReadProperties(designIterator, "STBorder")
        Me.STPadding.ReadProperties(designIterator, "STPadding")

        Return True
    End Function

    ''' <summary>
    ''' Nothing is held that needs releasing; the flag only marks the object as disposed.
    ''' </summary>
    Protected Overridable Sub Dispose(disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
            End If
        End If
        Me.disposedValue = True
    End Sub

    Private disposedValue As Boolean ' To detect redundant calls

    ' This code added by Visual Basic to correctly implement the disposable pattern.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(disposing As Boolean) above.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

End Class
