' Holds the design settings for document items (section title, divider, text block and table) and
' saves and loads them as XML, with attributes that a property grid reads for grouping, labels,
' help text and ranges. WriteProperties opens a DesignItems element, writes this object's own
' simple properties through XmlUtilities, then has each nested border and padding object write its
' own named block. ReadProperties finds that element and reads the same parts in the same order.
' The divider item spacing setter records each assignment, so a read can tell whether the XML
' supplied that value.
Imports System.ComponentModel
Imports Telerik.WinControls.UI

Public Class DocumentDesignItemProperties
    Implements IDisposable

    ''' <summary>
    ''' Becomes True on any assignment to DividerItemSpacing. ReadProperties clears it first, so
    ''' afterwards it is True only if something set the property during that read.
    ''' </summary>
    Private m_dividerItemSpacingSet As Boolean

    Public Sub New()

    End Sub

    <Category("Section Title")>
    <DisplayName("Border")>
    <Description("Sets border options for the section title.")>
    <TypeConverter(GetType(ZallaLor.RalleFen.Properties.TypeConverters.MyTypeConverter))>
    Public Property STBorder As New BorderProperties3

    <Category("Section Title")>
    <DisplayName("Padding")>
    <Browsable(True)>
    <Description("Sets the amount of padding around the section title. Range 1 to 10.")>
    <TypeConverter(GetType(ZallaLor.RalleFen.Properties.TypeConverters.MyTypeConverter))>
    Public Property STPadding As New PaddingProperties2

    <Category("Divider")>
    <DisplayName("Color")>
    <Browsable(True)>
    <Description("Specifies the color used to display the divider line. Press the ellipsis button to display the color selection dialog.")>
    Public Property DividerColor As Color = Color.Black

    <Category("Divider")>
    <DisplayName("Width")>
    <Browsable(True)>
    <RadRange(1, 10)>
    <Description("Sets the width of the divider line. Range 1 to 10.")>
    Public Property DividerLineWidth As Integer = 1

    <Category("Divider")>
    <DisplayName("Apply Item Spacing")>
    <Browsable(True)>
    <Description("Determines whether regular Item Vertical Spacing as set in Layout is applied to the divider.")>
    Public Property DividerItemSpacing() As Boolean
        Get
            Return _dividerItemSpacing
        End Get
        Set(ByVal Value As Boolean)
            _dividerItemSpacing = Value
            ' The flag is raised even when the new value equals the old one, because
            ' ReadProperties needs to know that a value was assigned, not that it changed.
            m_dividerItemSpacingSet = True
        End Set
    End Property

    ''' <summary>
    ''' Backing field for DividerItemSpacing; it starts as False.
    ''' </summary>
    Private _dividerItemSpacing As Boolean

    <Category("Divider")>
    <DisplayName("Top Padding")>
    <Browsable(True)>
    <RadRange(0, 50)>
    <Description("Sets extra padding above the divider line. Range 0 to 50.")>
    Public Property DividerTopPadding() As Integer = 0

    <Category("Divider")>
    <DisplayName("Bottom Padding")>
    <Browsable(True)>
    <RadRange(0, 50)>
    <Description("Sets extra padding below the divider line. Range 0 to 50.")>
    Public Property DividerBottomPadding() As Integer = 0

    <Category("Text Block")>
    <DisplayName("Border")>
    <Description("Sets border options for the text block.")>
    <TypeConverter(GetType(ZallaLor.RalleFen.Properties.TypeConverters.MyTypeConverter))>
    Public Property TBBorder As New BorderProperties3

    <Category("Text Block")>
    <DisplayName("Padding")>
    <Browsable(True)>
    <Description("Sets the amount of padding around the text block. Range is 1 to 10.")>
    <TypeConverter(GetType(ZallaLor.RalleFen.Properties.TypeConverters.MyTypeConverter))>
    Public Property TBPadding As New PaddingProperties2

    <Category("Table")>
    <DisplayName("Padding")>
    <Browsable(True)>
    <RadRange(0, 50)>
    <Description("Sets padding between text and cell border. Range 0 to 50.")>
    Public Property TDPadding As Integer = 4

    <Category("Table")>
    <DisplayName("Auto-size Rows")>
    <Browsable(True)>
    <Description("If checked, rows will be automatically sized based on the contents in the row cells.")>
    Public Property TDAutoSizeRows As Boolean

    <Category("Table")>
    <DisplayName("Table Line Color")>
    <Browsable(True)>
    <Description("Sets the color used to draw the table lines. Press the ellipsis button to display the color selection dialog.")>
    Public Property TDTableLineColor As Color = Color.DimGray

    ''' <summary>
    ''' A Nothing writer is returned as is and nothing is written. Otherwise the writer returned by
    ''' each nested call replaces the current one, and the final writer is returned.
    ''' </summary>
    Public Function WriteProperties(ByVal writer As Xml.XmlWriter) As Xml.XmlWriter
        If writer IsNot Nothing Then
            writer.WriteStartElement("DesignItems", "http://www.zallalor.com")
            ' The empty string is passed where the nested objects below pass their own block
            ' names.
            writer = XmlUtilities.WriteProperties(writer, Me, String.Empty)
            writer = STBorder.WriteProperties(writer, "STBorder")
            writer = STPadding.WriteProperties(writer, "STPadding")
            writer = TBBorder.WriteProperties(writer, "TBBorder")
            writer = TBPadding.WriteProperties(writer, "TBPadding")
            writer.WriteEndElement()
        End If
        Return writer
    End Function
    ''' <summary>
    ''' Always returns True. The source argument only matters when it is 1, where a divider spacing
    ''' value missing from the XML is forced to False.
    ''' </summary>
    Friend Function ReadProperties(ByVal iterator As Xml.XPath.XPathNodeIterator, ByVal [source] As Integer) As Boolean
        Dim Iterate As Xml.XPath.XPathNodeIterator = iterator.Current.SelectChildren("DesignItems", "http://www.zallalor.com")
        ' Only the first DesignItems child of the current node is read.
        Iterate.MoveNext()

        ' This must come before the read below. A flag left over from an earlier assignment would
        ' otherwise hide a value missing from the XML.
        m_dividerItemSpacingSet = False
        XmlUtilities.ReadProperties(Iterate, Me)

        ' For example, with source 1 and no divider spacing in the XML, the flag stays False and
        ' the property becomes False. With source 2, the property keeps its previous value.
        If [source] = 1 Then
            If Not m_dividerItemSpacingSet Then DividerItemSpacing = False
        End If

        ' These names must match the ones WriteProperties uses, or the nested settings will not be
        ' found on reading.
        STBorder.ReadProperties(Iterate, "STBorder")
        STPadding.ReadProperties(Iterate, "STPadding")
        TBBorder.ReadProperties(Iterate, "TBBorder")
        TBPadding.ReadProperties(Iterate, "TBPadding")
        Return True
    End Function
#Region "IDisposable Support"
    Private disposedValue As Boolean ' To detect redundant calls

    ' IDisposable
    Protected Overridable Sub Dispose(disposing As Boolean)
        ' No resources are released here; the method only records that disposal ran.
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
