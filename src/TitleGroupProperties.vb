' Holds the display settings for a test's title group: visibility, picture, six text fields, the
' title, the instructions and the separator lines. Property-grid attributes expose these settings,
' and the "00" to "05" prefixes on the category names set the order of the groups. Each of the
' three fonts is kept twice: a Font object hidden from the grid and from XML, and a string form
' that the grid edits and that is left open to serialization. The setters on each side keep the
' two forms in step. The constructor builds the fonts and a default image, WriteProperties and
' ReadProperties move the settings through XmlUtilities, Clone deep-copies the fonts and image,
' and Dispose releases them.
Imports System.ComponentModel
Imports Telerik.WinControls.UI
Imports System.Xml
Imports System.Xml.Serialization
Imports ZallaLor.RalleFen.Enumerations
Imports System.Xml.XPath

Public Class TitleGroupProperties
    Implements ICloneable, IDisposable

#Region "Public Properties"

#Region "Internal Properties not Shown in PropertyGrid"
    ''' <summary>
    ''' The four values in this region carry both Browsable(False) and XmlIgnore, so they hold only
    ''' runtime state that is neither edited nor saved. No code in this class assigns them, so they
    ''' stay False or empty until outside code sets them.
    ''' </summary>
    Private _hasFileTag As Boolean

    <Browsable(False)>
    <XmlIgnore>
    Public Property HasFileTag() As Boolean
        Get
            Return Me._hasFileTag
        End Get
        Set(ByVal value As Boolean)
            Me._hasFileTag = value
        End Set
    End Property

    Private _hasVersionTag As Boolean

    <Browsable(False)>
    <XmlIgnore>
    Public Property HasVersionTag() As Boolean
        Get
            Return Me._hasVersionTag
        End Get
        Set(ByVal value As Boolean)
            Me._hasVersionTag = value
        End Set
    End Property

    Private _hasSerialNumberTag As Boolean

    <Browsable(False)>
    <XmlIgnore>
    Public Property HasSerialNumberTag() As Boolean
        Get
            Return Me._hasSerialNumberTag
        End Get
        Set(ByVal value As Boolean)
            Me._hasSerialNumberTag = value
        End Set
    End Property

    ''' <summary>
    ''' Kept as a string rather than a number, so it can be substituted as text wherever a field
    ''' uses the marks tag. It starts empty.
    ''' </summary>
    Private _totalMarks As String = String.Empty

    <Browsable(False)>
    <XmlIgnore>
    Public Property TotalMarks() As String
        Get
            Return Me._totalMarks
        End Get
        Set(ByVal value As String)
            Me._totalMarks = value
        End Set
    End Property

#End Region

    Private _visible As Boolean = True

    <Browsable(True)>
    <Category("00General")>
    <DisplayName("Visible")>
    <Description("Determines whether the title group is visible.")>
    Public Property Visible() As Boolean
        Get
            Return Me._visible
        End Get
        Set(ByVal value As Boolean)
            Me._visible = value
        End Set
    End Property

    Private _answerKeyImage As Boolean

    <Browsable(True)>
    <Category("00General")>
    <DisplayName("Answer Key Indicator")>
    <Description("Determines whether the answer key is identified by a check-mark indicator.")>
    Public Property AnswerKeyImage() As Boolean
        Get
            Return Me._answerKeyImage
        End Get
        Set(ByVal value As Boolean)
            Me._answerKeyImage = value
        End Set
    End Property

    ''' <summary>
    ''' The range attribute only limits what the grid accepts. The setter does not clamp, so code
    ''' that assigns the property directly can store any integer.
    ''' </summary>
    Private _padding As Integer = 5

    <Browsable(True)>
    <Category("00General")>
    <RadRange(0, 100)>
    <DisplayName("Bottom Padding")>
    <Description("Sets the padding between the title group and the test items in hundredths of an inch. Range 0 to 100.")>
    Public Property Padding() As Integer
        Get
            Return Me._padding
        End Get
        Set(ByVal value As Integer)
            Me._padding = value
        End Set
    End Property

    Private _pictureVisible As Boolean = True

    <Browsable(True)>
    <Category("01Picture")>
    <DisplayName("Visible")>
    <Description("Determines whether the picture is displayed in the title group.")>
    Public Property PictureVisible() As Boolean
        Get
            Return Me._pictureVisible
        End Get
        Set(ByVal value As Boolean)
            Me._pictureVisible = value
        End Set
    End Property

    ''' <summary>
    ''' This field backs PictureAlign despite its general name, and the picture starts
    ''' right-aligned.
    ''' </summary>
    Private _alignment As AlignmentEnumeration = AlignmentEnumeration.Right

    <Browsable(True)>
    <Category("01Picture")>
    <DisplayName("Alignment")>
    <Description("Specifies the alignment of the picture in the title group.")>
    Public Property PictureAlign() As AlignmentEnumeration
        Get
            Return Me._alignment
        End Get
        Set(ByVal value As AlignmentEnumeration)
            Me._alignment = value
        End Set
    End Property

    ''' <summary>
    ''' Unlike the fonts, this property hides only from the grid and has no XmlIgnore. The instance
    ''' owns the Image it holds: ReadProperties and Dispose both dispose it.
    ''' </summary>
    Private _myImage As Image

    <Browsable(False)>
    Public Property MyImage() As Image
        Get
            Return Me._myImage
        End Get
        Set(ByVal value As Image)
            Me._myImage = value
        End Set
    End Property

    ''' <summary>
    ''' The grid shows this string for the picture. The constructor sets it to "Default Picture"
    ''' whenever it installs the built-in image.
    ''' </summary>
    Private _myPicture As String = String.Empty

    <Browsable(True)>
    <Category("01Picture")>
    <DisplayName("Image")>
    <Description("To select or modify a picture, click the ellipsis button to display the Picture Editor.")>
    Public Property MyPicture() As String
        Get
            Return Me._myPicture
        End Get
        Set(ByVal value As String)
            Me._myPicture = value
        End Set
    End Property

    ''' <summary>
    ''' The unit is hundredths of an inch, so the default of 130 gives a picture 1.3 inches tall. As
    ''' with Padding, the 10 to 800 range is enforced only by the grid attribute.
    ''' </summary>
    Private _frameHeight As Integer = 130

    <Browsable(True)>
    <Category("01Picture")>
    <RadRange(10, 800)>
    <DisplayName("Size Adjustment")>
    <Description(
        "Adjusts the height of the picture in 100ths of an inch (25 = 1/4 inch, 40 = 1 cm). The picture width is automatically adjusted to maintain the image's aspect ratio. This setting is only an adjustment and does not change the actual size of the image. Valid range is 10 to 800.")>
    Public Property FrameHeight() As Integer
        Get
            Return Me._frameHeight
        End Get
        Set(ByVal value As Integer)
            Me._frameHeight = value
        End Set
    End Property

    ''' <summary>
    ''' This must stay a Const because it is concatenated into each field's Description attribute,
    ''' and attribute arguments must be compile-time constants.
    ''' </summary>
    Private Const m_autoContentTags As String =
            "Use auto content tags in the field text to add automatic content: <m> = total possible marks for the test; <tp> = total page count; <f> = file name; <v> = version; <d> or <D> = auto date (<d> = 06/06/2018  <D> = June 6, 2018); <sn> = serial number"

    ''' <summary>
    ''' The six field defaults put "Name:" and "Class:" on top, an auto-date tag and a total-marks
    ''' tag in the middle, and an empty bottom row.
    ''' </summary>
    Private _field1 As String = "Name:"

    <Browsable(True)>
    <Category("02Fields")>
    <DisplayName("Top-Left")>
    <Description("Sets the text for the top-left field. " & m_autoContentTags)>
    Public Property Field1() As String
        Get
            Return Me._field1
        End Get
        Set(ByVal value As String)
            Me._field1 = value
        End Set
    End Property

    Private _field2 As String = "Class:"

    <Browsable(True)>
    <Category("02Fields")>
    <DisplayName("Top-Right")>
    <Description("Sets the text for the top-right field. " & m_autoContentTags)>
    Public Property Field2() As String
        Get
            Return Me._field2
        End Get
        Set(ByVal value As String)
            Me._field2 = value
        End Set
    End Property

    Private _field3 As String = "<D>"

    <Browsable(True)>
    <Category("02Fields")>
    <DisplayName("Middle-Left")>
    <Description("Sets the text for the middle-left field. " & m_autoContentTags)>
    Public Property Field3() As String
        Get
            Return Me._field3
        End Get
        Set(ByVal value As String)
            Me._field3 = value
        End Set
    End Property

    Private _field4 As String = "Total Possible Marks: <m>"

    <Browsable(True)>
    <Category("02Fields")>
    <DisplayName("Middle-Right")>
    <Description("Sets the text for the middle-right field. " & m_autoContentTags)>
    Public Property Field4() As String
        Get
            Return Me._field4
        End Get
        Set(ByVal value As String)
            Me._field4 = value
        End Set
    End Property

    Private _field5 As String = String.Empty

    <Browsable(True)>
    <Category("02Fields")>
    <DisplayName("Bottom-Left")>
    <Description("Sets the text for the bottom-left field. " & m_autoContentTags)>
    Public Property Field5() As String
        Get
            Return Me._field5
        End Get
        Set(ByVal value As String)
            Me._field5 = value
        End Set
    End Property

    Private _field6 As String = String.Empty

    <Browsable(True)>
    <Category("02Fields")>
    <DisplayName("Bottom-Right")>
    <Description("Sets the text for the bottom-right field. " & m_autoContentTags)>
    Public Property Field6() As String
        Get
            Return Me._field6
        End Get
        Set(ByVal value As String)
            Me._field6 = value
        End Set
    End Property

    Private _editFieldFont As String = String.Empty

    <Browsable(True)>
    <Category("02Fields")>
    <DisplayName("Font")>
    <Description(
        "The font used to display the fields. Press the ellipsis button to display the font selection dialog. Maximum font size is 100 points.")>
    Public Property EditFieldFont() As String
        Get
            Return Me._editFieldFont
        End Get
        Set(ByVal value As String)
            ' Equal text is ignored, so reassigning the same value never reparses it. Otherwise
            ' FontUtilities.GetFontFromPropertyString parses the text, and a Font that comes back
            ' replaces both the string and _fieldFont together.
            If Not _editFieldFont = value Then
                Dim newFont As Font = FontUtilities.GetFontFromPropertyString(value)
                If Not newFont Is Nothing Then
                    _editFieldFont = value
                    _fieldFont = newFont
                Else
                    ' When parsing fails, the typed text is discarded. The string is rebuilt from
                    ' the current font, so the grid falls back to the last valid font, or to empty
                    ' if there is none. For example, if the font is Arial 12 Regular and "xyz"
                    ' fails to parse, the string becomes "Arial, 12, Regular".
                    If Not _fieldFont Is Nothing Then
                        _editFieldFont = _fieldFont.Name & ", " & _fieldFont.Size & ", " &
                                                        _fieldFont.Style.ToString
                    Else
                        _editFieldFont = String.Empty
                    End If
                End If
            End If
        End Set
    End Property

    Private _fieldFont As Font

    <Browsable(False)>
    <XmlIgnore>
    Public Property FieldFont() As Font
        Get
            Return Me._fieldFont
        End Get
        Set(ByVal value As Font)
            ' The string field is written directly rather than through EditFieldFont, so no
            ' parsing happens here. Assigning Nothing clears the string to empty.
            Me._fieldFont = value
            If Not _fieldFont Is Nothing Then
                _editFieldFont = _fieldFont.Name & ", " & _fieldFont.Size & ", " & _fieldFont.Style.ToString
            Else
                _editFieldFont = String.Empty
            End If
        End Set
    End Property

    Private _fieldColor As Color = Color.Black

    <Browsable(True)>
    <Category("02Fields")>
    <DisplayName("Color")>
    <Description(
        "Specifies the color used to display the fields. Press the ellipsis button to display the color selection dialog.")>
    Public Property FieldColor() As Color
        Get
            Return Me._fieldColor
        End Get
        Set(ByVal value As Color)
            Me._fieldColor = value
        End Set
    End Property

    ''' <summary>
    ''' The title, and the instructions below it, follow the same Font and string pairing as the
    ''' field font above.
    ''' </summary>
    Private _titleText As String = "Test"

    <Browsable(True)>
    <Category("03Title")>
    <DisplayName("Text")>
    <Description("Sets the text for the title.")>
    Public Property TitleText() As String
        Get
            Return Me._titleText
        End Get
        Set(ByVal value As String)
            Me._titleText = value
        End Set
    End Property

    Private _editTitleFont As String = String.Empty

    <Browsable(True)>
    <Category("03Title")>
    <DisplayName("Font")>
    <Description(
        "The font used to display the title. Press the ellipsis button to display the font selection dialog. Maximum font size is 100 points.")>
    Public Property EditTitleFont() As String
        Get
            Return Me._editTitleFont
        End Get
        Set(ByVal value As String)
            ' This works the same way as EditFieldFont. Unchanged text is skipped, parsed text
            ' replaces both forms, and unparseable text reverts to the current title font's "Name,
            ' Size, Style" form, or to empty.
            If Not _editTitleFont = value Then
                Dim newFont As Font = FontUtilities.GetFontFromPropertyString(value)
                If Not newFont Is Nothing Then
                    _editTitleFont = value
                    _titleFont = newFont
                Else
                    If Not _titleFont Is Nothing Then
                        _editTitleFont = _titleFont.Name & ", " & _titleFont.Size & ", " &
                                                        _titleFont.Style.ToString
                    Else
                        _editTitleFont = String.Empty
                    End If
                End If
            End If
        End Set
    End Property

    Private _titleFont As Font

    <Browsable(False)>
    <XmlIgnore>
    Public Property TitleFont() As Font
        Get
            Return Me._titleFont
        End Get
        Set(ByVal value As Font)
            ' This updates _editTitleFont directly, so the grid string always matches the Font
            ' object just assigned.
            Me._titleFont = value
            If Not _titleFont Is Nothing Then
                _editTitleFont = _titleFont.Name & ", " & _titleFont.Size & ", " & _titleFont.Style.ToString
            Else
                _editTitleFont = String.Empty
            End If
        End Set
    End Property

    Private _titleColor As Color = Color.Black

    <Browsable(True)>
    <Category("03Title")>
    <DisplayName("Color")>
    <Description(
        "Specifies the color used to display the title. Press the ellipsis button to display the color selection dialog.")>
    Public Property TitleColor() As Color
        Get
            Return Me._titleColor
        End Get
        Set(ByVal value As Color)
            Me._titleColor = value
        End Set
    End Property

    Private _instructionsVisible As Boolean = True

    <Browsable(True)>
    <Category("04Instructions")>
    <DisplayName("Visible")>
    <Description("Determines whether the instructions are visible.")>
    Public Property InstructionsVisible() As Boolean
        Get
            Return Me._instructionsVisible
        End Get
        Set(ByVal value As Boolean)
            Me._instructionsVisible = value
        End Set
    End Property

    Private _instructionsText As String =
            "Please use a pencil to complete the test. Print your name on the Name line above. Read the instructions for each section carefully. When you have completed the test, place your test face down on your desk and raise your hand."

    <Browsable(True)>
    <Category("04Instructions")>
    <DisplayName("Text")>
    <Description(
        "Determines the text for the instructions. For longer instructions, click the ellipsis button to display the text editor. Maximum characters is 1000.")>
    Public Property InstructionsText() As String
        Get
            Return Me._instructionsText
        End Get
        Set(ByVal value As String)
            ' Assigning Nothing is ignored and the previous text stays. Text over 1000 characters
            ' is cut to its first 1000, so a 1200-character paste keeps only characters 0 to 999.
            If Not value Is Nothing Then
                If value.Length > 1000 Then
                    _instructionsText = value.Substring(0, 1000)
                Else
                    _instructionsText = value
                End If
            End If
        End Set
    End Property

    Private _editInstructionsFont As String = String.Empty

    <Browsable(True)>
    <Category("04Instructions")>
    <DisplayName("Font")>
    <Description(
        "The font used to display the instructions. Press the ellipsis button to display the font selection dialog. Maximum font size is 100 points.")>
    Public Property EditInstructionsFont() As String
        Get
            Return Me._editInstructionsFont
        End Get
        Set(ByVal value As String)
            ' This follows the same parse-or-revert rule as the other two font strings, acting on
            ' _instructionsFont.
            If Not _editInstructionsFont = value Then
                Dim newFont As Font = FontUtilities.GetFontFromPropertyString(value)
                If Not newFont Is Nothing Then
                    _editInstructionsFont = value
                    _instructionsFont = newFont
                Else
                    If Not _instructionsFont Is Nothing Then
                        _editInstructionsFont = _instructionsFont.Name & ", " & _instructionsFont.Size & ", " &
                                                _instructionsFont.Style.ToString
                    Else
                        _editInstructionsFont = String.Empty
                    End If
                End If
            End If
        End Set
    End Property

    Private _instructionsFont As Font

    <Browsable(False)>
    <XmlIgnore>
    Public Property InstructionsFont() As Font
        Get
            Return Me._instructionsFont

        End Get
        Set(ByVal value As Font)
            ' This mirrors the other Font setters: the grid string is regenerated from the new
            ' font, or cleared when the font is Nothing.
            Me._instructionsFont = value
            If Not _instructionsFont Is Nothing Then
                _editInstructionsFont = _instructionsFont.Name & ", " & _instructionsFont.Size & ", " &
                                        _instructionsFont.Style.ToString
            Else
                _editInstructionsFont = String.Empty
            End If
        End Set
    End Property

    Private _instructionsColor As Color = Color.Black

    <Browsable(True)>
    <Category("04Instructions")>
    <DisplayName("Color")>
    <Description(
        "Specifies the color used to display the instructions. Press the ellipsis button to display the color selection dialog.")>
    Public Property InstructionsColor() As Color
        Get
            Return Me._instructionsColor
        End Get
        Set(ByVal value As Color)
            Me._instructionsColor = value
        End Set
    End Property

    Private _lineVisible As Boolean = True

    <Browsable(True)>
    <Category("05Lines")>
    <DisplayName("Visible")>
    <Description("Determines whether lines are visible under the fields and title.")>
    Public Property LineVisible() As Boolean
        Get
            Return Me._lineVisible
        End Get
        Set(ByVal value As Boolean)
            Me._lineVisible = value
        End Set
    End Property

    Private _lineColor As Color = Color.FromArgb(&H69, &H69, &H69)

    <Browsable(True)>
    <Category("05Lines")>
    <DisplayName("Color")>
    <Description(
        "Specifies the color used to display the lines. Press the ellipsis button to display the color selection dialog.")>
    Public Property LineColor() As Color
        Get
            Return Me._lineColor
        End Get
        Set(ByVal value As Color)
            Me._lineColor = value
        End Set
    End Property

    ''' <summary>
    ''' The width is in hundredths of an inch, so the default of 1 is 0.01 inch. The 1 to 10 limit
    ''' again comes only from the grid attribute.
    ''' </summary>
    Private _lineWidth As Integer = 1

    <Browsable(True)>
    <Category("05Lines")>
    <RadRange(1, 10)>
    <DisplayName("Width")>
    <Description("Sets the width of the lines in 100ths of an inch. Valid range is 1 to 10.")>
    Public Property LineWidth() As Integer
        Get
            Return Me._lineWidth
        End Get
        Set(ByVal value As Integer)
            Me._lineWidth = value
        End Set
    End Property
#End Region

#Region "Constructors, Load, Save, Clone, Dispose"
    Public Sub New()
        MyBase.New()
        ' The fonts are assigned through their Font properties rather than their fields, so the
        ' matching Edit strings are filled in at the same time. Field and instructions text start
        ' at size 12 and the title at 24.
        FieldFont = FontUtilities.GetInitialDefaultFont(12)
        TitleFont = FontUtilities.GetInitialDefaultFont(24)
        InstructionsFont = FontUtilities.GetInitialDefaultFont(12)
        ' In a new instance _myImage has no initializer and is Nothing here, so the built-in image
        ' and its "Default Picture" label are installed.
        If MyImage Is Nothing Then
            MyImage =
                ImageUtilities.GetClonedImage(My.Resources.Graphic2)
            MyPicture = "Default Picture"
        End If
    End Sub

    ''' <summary>
    ''' With a writer, this opens an element named by the prefix in a fixed namespace, lets
    ''' XmlUtilities write this object's properties inside it, then closes the element. It calls
    ''' WriteEndElement on the writer that XmlUtilities returned. A Nothing writer writes nothing
    ''' and is returned unchanged.
    ''' </summary>
    Public Function WriteProperties(myWriter As XmlWriter, prefix As String) As XmlWriter
        If Not myWriter Is Nothing Then
            myWriter.WriteStartElement(prefix, "http://www.testpublisher.example")
            myWriter = XmlUtilities.WriteProperties(myWriter, Me, String.Empty)
            myWriter.WriteEndElement() 'Close the TitleGroupProperties (prefix) element
        End If
        Return myWriter
    End Function

    Friend Function ReadProperties(myIterator As XPathNodeIterator, prefix As String) As Boolean
        ' The current image is captured before reading because loading may assign a new Image to
        ' MyImage.
        Dim oldImage As Image = MyImage
        If Not myIterator Is Nothing Then XmlUtilities.ReadProperties(myIterator, Me, prefix)
        ' The old image is disposed only if loading replaced it with a different object, so an
        ' unchanged image is kept alive. The function returns True in every case, including when
        ' the iterator is Nothing.
        If oldImage IsNot Nothing AndAlso oldImage IsNot MyImage Then oldImage.Dispose()
        Return True
    End Function

    Public Function Clone() As Object Implements ICloneable.Clone
        ' MemberwiseClone copies every field, so at first the copy shares this instance's Font and
        ' Image objects. The lines that follow give the copy its own objects, so that disposing
        ' either instance leaves the other intact.
        Dim newTitleGroupProperties As TitleGroupProperties = DirectCast(MemberwiseClone(), TitleGroupProperties)
        ' Assigning through the FieldFont property also regenerates the copy's font string from
        ' the cloned Font. The title and instructions fonts are handled the same way.
        newTitleGroupProperties.FieldFont = DirectCast(FieldFont.Clone, Font)
        newTitleGroupProperties.TitleFont = DirectCast(TitleFont.Clone, Font)
        newTitleGroupProperties.InstructionsFont = DirectCast(InstructionsFont.Clone, Font)
        ' The image is replaced only when one exists. Otherwise the copy keeps the Nothing it got
        ' from MemberwiseClone.
        If Not MyImage Is Nothing Then newTitleGroupProperties.MyImage = ImageUtilities.GetClonedImage(MyImage)
        Return newTitleGroupProperties
    End Function

    ''' <summary>
    ''' Once this is True, later Dispose calls skip the releases, so the fonts and image are not
    ''' disposed twice.
    ''' </summary>
    Private disposedValue As Boolean ' To detect redundant calls

    ' IDisposable
    Protected Overridable Sub Dispose(disposing As Boolean)
        ' Resources are released only when disposing is True, which is the case when the call
        ' comes from the public Dispose.
        If Not Me.disposedValue Then
            If disposing Then
                ' The three fonts and the image are released here.
                If Not FieldFont Is Nothing Then FieldFont.Dispose()
                If Not TitleFont Is Nothing Then TitleFont.Dispose()
                If Not InstructionsFont Is Nothing Then InstructionsFont.Dispose()
                If Not MyImage Is Nothing Then MyImage.Dispose()
            End If
        End If
        ' The flag is set whether or not disposing was True, so any call marks the instance as
        ' disposed.
        Me.disposedValue = True
    End Sub

#Region " IDisposable Support "
    ' This code added by Visual Basic to correctly implement the disposable pattern.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(disposing As Boolean) above.
        Dispose(True)
        ' This tells the garbage collector not to run a finalizer for this object, because its
        ' resources have already been released.
        GC.SuppressFinalize(Me)
    End Sub
#End Region

#End Region

End Class
