' Holds the editable, XML-persisted settings for a page header: paging and visibility, a picture,
' six text fields with a font and color, and a line under the header. A property grid edits the
' values through the category, description and range attributes, while WriteProperties and
' ReadProperties hand the whole object to XmlUtilities to save or load. The font is kept in two
' forms, a Font and an editable text string, and each setter refreshes the other so they stay in
' step. MyImage is the working picture and MyOriginalImage a second copy; loading, cloning and
' disposal each handle both.
Imports System.ComponentModel
Imports System.IO
Imports System.Xml
Imports System.Xml.Schema
Imports System.Xml.Serialization
Imports System.Xml.XPath
Imports Telerik.WinControls.UI
Imports ZallaLor.RalleFen.Enumerations

''' <summary>
''' Page-header settings for tests and worksheets. Clone deep-copies the two images, and Dispose
''' releases the two images.
''' </summary>
Public Class HeaderProperties
    Implements IDisposable
    Implements ICloneable

    '****************************************************

    <Browsable(False), XmlIgnore()> Public Property HasFileTag As Boolean
    ''' <summary>
    ''' These flags, with HasFileTag above them, are marked XmlIgnore and hidden from the grid, so
    ''' they exist only in memory.
    ''' </summary>
    <Browsable(False), XmlIgnore()> Public Property HasVersionTag As Boolean
    <Browsable(False), XmlIgnore()> Public Property HasSerialNumberTag As Boolean

    '****************************************************

    <Browsable(True), Category("00General"), DisplayName("Visible"), Description("Determines whether the header is visible.")> Public Property Visible As Boolean = True
    ''' <summary>
    ''' By default the header starts on page 2, and RadRange limits grid input to 1 or 2.
    ''' </summary>
    <Browsable(True), Category("00General"), DisplayName("Start Page"), Description("Sets the start page for the header. Range 1 to 2."), RadRange(1, 2)> Public Property StartPage As Integer = 2
    <Browsable(True), Category("00General"), DisplayName("Count from Page"), Description("Sets the page number to start the page count from. Useful when combining documents into a single package."), RadRange(1, 2000)> Public Property CountFromPage As Integer = 1
    ''' <summary>
    ''' The default of 5 means 0.05 inch between header and items.
    ''' </summary>
    <Browsable(True), Category("00General"), DisplayName("Padding"), Description("Sets the padding between the header and the test items in hundredths of an inch. Range 0 to 100."), RadRange(0, 100)> Public Property Padding As Integer = 5

    '****************************************************
    ' picture

    <Browsable(True), Category("01Picture"), DisplayName("Visible"), Description("Determines whether the picture is displayed.")> Public Property PictureVisible As Boolean
    <Browsable(True), Category("01Picture"), DisplayName("Alignment"), Description("Specifies the alignment of the picture.")> Public Property PictureAlign As AlignmentEnumerationB = AlignmentEnumerationB.Center

    ''' <summary>
    ''' MyImage has no XmlIgnore, unlike MyOriginalImage, so only the working image is offered to
    ''' serialization; ReadProperties rebuilds the original from it after loading.
    ''' </summary>
    <Browsable(False)> Public Property MyImage() As Image
    <Browsable(False), XmlIgnore()> Public Property MyOriginalImage() As Image

    ''' <summary>
    ''' Holds a display name for the picture rather than the image itself; the constructor sets it
    ''' to "Default Picture" when it loads the built-in graphic.
    ''' </summary>
    <Browsable(True), Category("01Picture"), DisplayName("Image"), Description("To select or modify a picture, click the ellipsis button to display the Picture Editor.")> Public Property MyPicture() As String = String.Empty
    ''' <summary>
    ''' The default of 48 is 0.48 inch of picture height.
    ''' </summary>
    <Browsable(True), Category("01Picture"), DisplayName("Size Adjustment"), Description("Adjusts the height of the picture in 100ths of an inch (25 = 1/4 inch, 40 = 1 cm). The picture width is automatically adjusted to maintain the image's aspect ratio. This setting is only an adjustment and does not change the actual size of the image. Valid range is 10 to 800."), RadRange(10, 800)> Public Property FrameHeight() As Integer = 48

    '****************************************************

    Private Const m_autoContentTags As String = "Use auto content tags in the field text to add automatic content: <p> = auto page numbering; <tp> = total page count; <f> = file name; <v> = version; <d> or <D> = auto date (<d> = 06/06/2018  <D> = June 6, 2018); <sn> = serial number"

    ''' <summary>
    ''' Field1 defaults to plain text "Test" and Field3 to "&lt;D&gt;", the long-date tag; the other
    ''' fields start empty.
    ''' </summary>
    <Browsable(True), Category("02Fields"), DisplayName("Top-Left"), Description("Sets the text for the top-left field. " & m_autoContentTags)> Public Property Field1() As String = "Test"
    <Browsable(True), Category("02Fields"), DisplayName("Top-Center"), Description("Sets the text for the top-center field. " & m_autoContentTags)> Public Property Field2() As String = String.Empty
    <Browsable(True), Category("02Fields"), DisplayName("Top-Right"), Description("Sets the text for the top-right field. " & m_autoContentTags)> Public Property Field3() As String = "<D>"
    <Browsable(True), Category("02Fields"), DisplayName("Bottom-Left"), Description("Sets the text for the bottom-left field. " & m_autoContentTags)> Public Property Field4() As String = String.Empty
    <Browsable(True), Category("02Fields"), DisplayName("Bottom-Center"), Description("Sets the text for the bottom-center field. " & m_autoContentTags)> Public Property Field5() As String = String.Empty
    <Browsable(True), Category("02Fields"), DisplayName("Bottom-Right"), Description("Sets the text for the bottom-right field. " & m_autoContentTags)> Public Property Field6() As String = String.Empty

    Private _editFieldFont As String = String.Empty
    Private _fieldFont As Font

    <Browsable(True), Category("02Fields"), DisplayName("Field Font"), Description("The font used to display the fields. Press the ellipsis button to display the font selection dialog. Maximum font size is 100 points.")> Public Property EditFieldFont() As String
        Set(ByVal aFont As String)
            ' Assigning identical text is ignored, so re-setting the same value does not rebuild
            ' the font.
            If _editFieldFont = aFont Then Exit Property

            ' The text is turned into a Font or Nothing; only a successful result replaces both
            ' backing fields.
            Dim myNewFont As Font = FontUtilities.GetFontFromPropertyString(aFont)
            If myNewFont IsNot Nothing Then
                _editFieldFont = aFont
                _fieldFont = myNewFont
            Else
                ' A failed parse keeps the current font and rewrites the text to describe it, e.g.
                ' Arial 12 regular becomes "Arial, 12, Regular", so the grid shows the font
                ' actually in use.
                If _fieldFont IsNot Nothing Then
                    _editFieldFont = _fieldFont.Name & ", " & _fieldFont.Size & ", " & _fieldFont.Style.ToString
                Else
                    ' With no font at all, invalid text leaves the string empty.
                    _editFieldFont = String.Empty
                End If
            End If
        End Set
        Get
            Return _editFieldFont
        End Get
    End Property

    ''' <summary>
    ''' Marked XmlIgnore, leaving EditFieldFont's string as the XML-visible form of the font.
    ''' </summary>
    <Browsable(False), XmlIgnore()> Public Property FieldFont() As Font
        Set(ByVal Value As Font)
            _fieldFont = Value
            If _fieldFont IsNot Nothing Then
                ' Builds the same "name, size, style" text the EditFieldFont setter falls back to,
                ' so both paths produce one format.
                _editFieldFont = _fieldFont.Name & ", " & _fieldFont.Size & ", " & _fieldFont.Style.ToString
            Else
                ' Clearing the font also clears its text form.
                _editFieldFont = String.Empty
            End If
        End Set
        Get
            Return _fieldFont
        End Get
    End Property

    <Browsable(True), Category("02Fields"), DisplayName("Field Color"), Description("The color used to display the fields. Press the ellipsis button to display the color selection dialog.")> Public Property FieldColor() As Color = Color.Black

    '****************************************************

    <Browsable(True), Category("03Line"), DisplayName("Visible"), Description("Determines whether a line is visible below the header.")> Public Property LineVisible() As Boolean = True
    <Browsable(True), Category("03Line"), DisplayName("Color"), Description("Specifies the color used to display the line. Press the ellipsis button to display the color selection dialog.")> Public Property LineColor() As Color = Color.Black
    ''' <summary>
    ''' The default of 1 is a 0.01 inch line.
    ''' </summary>
    <Browsable(True), Category("03Line"), DisplayName("Width"), Description("Sets the width of the line in 100ths of an inch. Valid range is 1 to 10."), RadRange(1, 10)> Public Property LineWidth() As Integer = 1
    <Browsable(True), Category("03Line"), DisplayName("Padding"), Description("Sets padding between the line and the rest of the header in 100ths of an inch (25 = 1/4 inch, 40 = 1 cm). Valid range is 1 to 50."), RadRange(1, 50)> Public Property LinePadding() As Integer = 2

    '****************************************************

    Public Sub New()
        ' Going through the FieldFont setter also fills _editFieldFont, so both font forms are set
        ' from the start.
        FieldFont = FontUtilities.GetInitialDefaultFont(12)
        If Me.MyImage Is Nothing Then
            ' Each property gets its own GetClonedImage call on the resource instead of sharing
            ' one result, so disposing one does not touch the other.
            Me.MyImage = ImageUtilities.GetClonedImage(My.Resources.Graphic2)
            Me.MyOriginalImage = ImageUtilities.GetClonedImage(My.Resources.Graphic2)
            Me.MyPicture = "Default Picture"
        End If
    End Sub

    ''' <summary>
    ''' Writes one element named by prefix in a fixed namespace, with the properties nested inside
    ''' by XmlUtilities.
    ''' </summary>
    Public Function WriteProperties(ByVal writer As XmlWriter, ByVal prefix As String) As XmlWriter
        If XmlUtilities.IsValidWriter(writer) Then
            writer.WriteStartElement(prefix, "http://www.testvendor.example")
            writer = XmlUtilities.WriteProperties(writer, Me, String.Empty)
            writer.WriteEndElement()
        End If
        ' When the writer is not valid nothing is written and the caller's writer comes back;
        ' otherwise the writer returned by XmlUtilities is passed on.
        Return writer
    End Function

    Friend Function ReadProperties(iterator As XPathNodeIterator, prefix As String) As Boolean
        ' Keeps the current image so it can be released if loading swaps in another.
        Dim oldImage As Image = Me.MyImage
        ' A clone of the iterator is read, so the caller's iterator keeps its position.
        XmlUtilities.ReadProperties(iterator.Clone, Me, prefix)
        ' The old image is disposed only when loading assigned a different object; if it was not
        ' replaced it is still in use as MyImage.
        If oldImage IsNot Nothing AndAlso oldImage IsNot Me.MyImage Then oldImage.Dispose()
        ' The original copy is always rebuilt from the freshly loaded image, so MyOriginalImage
        ' matches what was read, not what was there before.
        If Me.MyOriginalImage IsNot Nothing Then Me.MyOriginalImage.Dispose()
        Me.MyOriginalImage = ImageUtilities.GetClonedImage(Me.MyImage)
        ' The result is True on every path that returns.
        Return True
    End Function

    '****************************************************

    Private disposedValue As Boolean ' To detect redundant calls
    ''' <summary>
    ''' With disposing True both images are released; with False nothing is released.
    ''' </summary>
    Protected Overridable Sub Dispose(disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
                If Me.MyImage IsNot Nothing Then Me.MyImage.Dispose()
                If Me.MyOriginalImage IsNot Nothing Then Me.MyOriginalImage.Dispose()
            End If
        End If
        ' The flag is set either way, so later calls, including Dispose(True) after
        ' Dispose(False), do nothing.
        Me.disposedValue = True
    End Sub
    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        ' Tells the garbage collector not to finalize an instance whose images were already
        ' released.
        GC.SuppressFinalize(Me)
    End Sub

    '****************************************************

    Public Function Clone() As Object Implements ICloneable.Clone
        ' MemberwiseClone copies every field as is, so reference fields such as the field font
        ' start shared with the source; only the two images are replaced below.
        Dim myClone As HeaderProperties = DirectCast(MyBase.MemberwiseClone, HeaderProperties)
        ' A missing image stays Nothing in the copy; otherwise the copy gets its own image so
        ' disposing either instance leaves the other's picture usable.
        If Me.MyImage IsNot Nothing Then
            myClone.MyImage = ImageUtilities.GetClonedImage(Me.MyImage)
        End If
        If Me.MyOriginalImage IsNot Nothing Then
            myClone.MyOriginalImage = ImageUtilities.GetClonedImage(Me.MyOriginalImage)
        End If
        Return myClone
    End Function

    '****************************************************

End Class
