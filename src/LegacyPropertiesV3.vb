' Holds the settings objects for a test document and its page items: legacy page, header, footer,
' field, line and picture settings, padding, ellipses and images. The legacy V3 and V4 classes are
' filled from stored XML by XmlUtilities.ReadProperties, which maps a named element onto the
' instance's public properties. A header or footer first reads its own element and then hands one
' iterator on a child element to its Fields, Line and Picture objects, in that order. The
' title-group line and padding classes carry property-grid attributes and both write and read XML
' through XmlUtilities. MyEllipse draws zoomed circles that depend on answer-key mode, and the
' disposable classes release the fonts, images or children they hold.
Option Strict On

Imports System.Xml.XPath
Imports System.ComponentModel
Imports Telerik.WinControls.UI

#Region "Classes used in model serialization/deserialization"
#Region "Page Settings"
''' <summary>
''' Holds a font and a color for questions, section titles, marks, instructions and picture
''' captions. The instance owns its five Font objects: they are released when a setter replaces them
''' and when Dispose runs.
''' </summary>
Public Class LegacySolutionPropertiesV3
    Implements IDisposable

    ''' <summary>
    ''' Each font is a clone of the matching default font in the workspace's application settings,
    ''' so this instance owns its own copies and disposing them leaves the shared defaults intact.
    ''' The five colors are not set here and start as Color.Empty.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        QuestionFont = CType(My.Forms.RadFormWorkspace.AppSettings.MyDefaultFonts.Questions.Font.Clone, Font)
        SectionTitleFont = CType(My.Forms.RadFormWorkspace.AppSettings.MyDefaultFonts.SectionTitles.Font.Clone, Font)
        MarksFont = CType(My.Forms.RadFormWorkspace.AppSettings.MyDefaultFonts.Marks.Font.Clone, Font)
        InstructionsFont = CType(My.Forms.RadFormWorkspace.AppSettings.MyDefaultFonts.Instructions.Font.Clone, Font)
        CaptionFont = CType(My.Forms.RadFormWorkspace.AppSettings.MyDefaultFonts.PictureCaptions.Font.Clone, Font)

    End Sub

    Private _questionFont As Font
    Public Property QuestionFont() As Font
        Get
            Return _questionFont
        End Get
        Set(ByVal Value As Font)
            ' The previous font is disposed unless the same object is assigned again. A caller
            ' that replaces QuestionFont must therefore stop using the old Font. Assigning Nothing
            ' disposes the old font and leaves the property Nothing. The other four font setters
            ' below follow the same rule.
            If _questionFont IsNot Nothing AndAlso _questionFont IsNot Value Then _questionFont.Dispose()
            _questionFont = Value
        End Set
    End Property

    Private _sectionTitleFont As Font
    Public Property SectionTitleFont() As Font
        Get
            Return _sectionTitleFont
        End Get
        Set(ByVal Value As Font)
            If _sectionTitleFont IsNot Nothing AndAlso _sectionTitleFont IsNot Value Then _sectionTitleFont.Dispose()
            _sectionTitleFont = Value
        End Set
    End Property

    Private _captionFont As Font
    Public Property CaptionFont() As Font
        Get
            Return _captionFont
        End Get
        Set(ByVal Value As Font)
            If _captionFont IsNot Nothing AndAlso _captionFont IsNot Value Then _captionFont.Dispose()
            _captionFont = Value
        End Set
    End Property

    Private _instructionsFont As Font
    Public Property InstructionsFont() As Font
        Get
            Return _instructionsFont
        End Get
        Set(ByVal Value As Font)
            If _instructionsFont IsNot Nothing AndAlso _instructionsFont IsNot Value Then _instructionsFont.Dispose()
            _instructionsFont = Value
        End Set
    End Property

    Private _marksFont As Font
    Public Property MarksFont() As Font
        Get
            Return _marksFont
        End Get
        Set(ByVal Value As Font)
            If _marksFont IsNot Nothing AndAlso _marksFont IsNot Value Then _marksFont.Dispose()
            _marksFont = Value
        End Set
    End Property

    ''' <summary>
    ''' The color properties only store their values. Nothing is disposed, and until a value is
    ''' assigned each one stays at Color.Empty.
    ''' </summary>
    Private _instructionsColor As Color
    Public Property InstructionsColor() As Color
        Get
            Return _instructionsColor
        End Get
        Set(ByVal Value As Color)
            _instructionsColor = Value
        End Set
    End Property

    Private _questionColor As Color
    Public Property QuestionColor() As Color
        Get
            Return _questionColor
        End Get
        Set(ByVal Value As Color)
            _questionColor = Value
        End Set
    End Property

    Private _sectionTitleColor As Color
    Public Property SectionTitleColor() As Color
        Get
            Return _sectionTitleColor
        End Get
        Set(ByVal Value As Color)
            _sectionTitleColor = Value
        End Set
    End Property

    Private _captionColor As Color
    Public Property CaptionColor() As Color
        Get
            Return _captionColor
        End Get
        Set(ByVal Value As Color)
            _captionColor = Value
        End Set
    End Property

    Private _marksColor As Color
    Public Property MarksColor() As Color
        Get
            Return _marksColor
        End Get
        Set(ByVal Value As Color)
            _marksColor = Value
        End Set
    End Property

#Region "IDisposable Support"
    ''' <summary>
    ''' Once this flag is set, further Dispose calls do nothing. It is set even when disposing is
    ''' False, so a later Dispose(True) would not release the fonts.
    ''' </summary>
    Private disposedValue As Boolean ' To detect redundant calls

    ' IDisposable
    Protected Overridable Sub Dispose(disposing As Boolean)
        ' Only the fonts held at this moment are released here, because fonts that were replaced
        ' earlier were already disposed by their setters.
        If Not Me.disposedValue Then
            If disposing Then
                If Me._questionFont IsNot Nothing Then
                    Me._questionFont.Dispose()
                End If
                If Me._sectionTitleFont IsNot Nothing Then
                    Me._sectionTitleFont.Dispose()
                End If
                If Me._captionFont IsNot Nothing Then
                    Me._captionFont.Dispose()
                End If
                If Me._instructionsFont IsNot Nothing Then
                    Me._instructionsFont.Dispose()
                End If
                If Me._marksFont IsNot Nothing Then
                    Me._marksFont.Dispose()
                End If
            End If
        End If
        Me.disposedValue = True
    End Sub

    ' This code added by Visual Basic to correctly implement the disposable pattern.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(disposing As Boolean) above.
        Me.Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region
End Class
#End Region

#Region "Field "
''' <summary>
''' Holds six text slots plus a font and a color for one row of fields in a header or footer.
''' ReadProperties fills them from a "Fields" element.
''' </summary>
Public Class LegacyFieldPropertiesV4
    Implements IDisposable

    Private _field1 As String
    Public Property Field1() As String
        Get
            Return _field1
        End Get
        Set(ByVal Value As String)
            _field1 = Value
        End Set
    End Property

    Private _field2 As String
    Public Property Field2() As String
        Get
            Return _field2
        End Get
        Set(ByVal Value As String)
            _field2 = Value
        End Set
    End Property

    Private _field3 As String
    Public Property Field3() As String
        Get
            Return _field3
        End Get
        Set(ByVal Value As String)
            _field3 = Value
        End Set
    End Property

    Private _field4 As String
    Public Property Field4() As String
        Get
            Return _field4
        End Get
        Set(ByVal Value As String)
            _field4 = Value
        End Set
    End Property

    Private _field5 As String
    Public Property Field5() As String
        Get
            Return _field5
        End Get
        Set(ByVal Value As String)
            _field5 = Value
        End Set
    End Property

    Private _field6 As String
    Public Property Field6() As String
        Get
            Return _field6
        End Get
        Set(ByVal Value As String)
            _field6 = Value
        End Set
    End Property

    Private _fieldFont As Font
    Public Property FieldFont() As Font
        Get
            Return _fieldFont
        End Get
        Set(ByVal Value As Font)
            _fieldFont = Value
        End Set
    End Property

    ''' <summary>
    ''' Black is the starting value. ReadProperties does not reset it, so a stored document without
    ''' a color keeps black.
    ''' </summary>
    Private _fieldColor As Color = Drawing.Color.Black
    Public Property FieldColor() As Color
        Get
            Return _fieldColor
        End Get
        Set(ByVal Value As Color)
            _fieldColor = Value
        End Set
    End Property

    ''' <summary>
    ''' Field2 and Field3 start with placeholder text and the other four slots start empty. These
    ''' defaults apply only to instances that are never read from XML.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        _field1 = String.Empty
        _field2 = "- <p> -"
        _field3 = "<d>"
        _field4 = String.Empty
        _field5 = String.Empty
        _field6 = String.Empty
        ' This goes through the property, whose setter does not dispose an earlier font. After
        ' construction Dispose releases this font, unless FieldFont has been replaced since.
        FieldFont = FontUtilities.GetInitialDefaultFont(12)

    End Sub

    ' Read properties from XmlReader.
    Public Function ReadProperties(ByVal iterator As XPathNodeIterator) As Boolean

        ' Set defaults since not always stored
        Me.Field1 = String.Empty
        ' Every text slot is reset to empty before reading, so any slot missing from the stored
        ' XML ends up empty. This includes Field2 and Field3, whose constructor placeholders are
        ' dropped here. FieldFont and FieldColor are not reset and keep their current values.
        Me.Field2 = String.Empty
        Me.Field3 = String.Empty
        Me.Field4 = String.Empty
        Me.Field5 = String.Empty
        Me.Field6 = String.Empty

        ' XmlUtilities maps the values under the "Fields" element onto the matching properties.
        ' The function returns True whatever happened, so callers cannot tell a failed read from
        ' the result.
        XmlUtilities.ReadProperties(iterator, Me, "Fields")
        Return True

    End Function

#Region "IDisposable Support"
    Private disposedValue As Boolean ' To detect redundant calls

    ' IDisposable
    Protected Overridable Sub Dispose(disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
                ' Releases whatever font FieldFont holds when Dispose first runs with disposing
                ' True.
                If Me.FieldFont IsNot Nothing Then
                    Me.FieldFont.Dispose()
                End If
            End If
        End If
        Me.disposedValue = True
    End Sub

    ' This code added by Visual Basic to correctly implement the disposable pattern.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(disposing As Boolean) above.
        Me.Dispose(True)

    End Sub
#End Region

End Class
#End Region

#Region "Page Settings"
''' <summary>
''' Holds paper and margin settings. New instances start with a width of 850, a height of 1100, all
''' four margins at 50, portrait orientation and empty paper name and source.
''' </summary>
Public Class LegacyPageSettingsV4
    Implements IDisposable

    Private _paperName As String = String.Empty
    Public Property PaperName() As String
        Get
            Return _paperName
        End Get
        Set(ByVal value As String)
            _paperName = value
        End Set
    End Property

    Private _paperWidth As Int32 = 850
    Public Property PaperWidth() As Int32
        Get
            Return _paperWidth
        End Get
        Set(ByVal value As Int32)
            _paperWidth = value
        End Set
    End Property

    Private _paperHeight As Int32 = 1100
    Public Property PaperHeight() As Int32
        Get
            Return _paperHeight
        End Get
        Set(ByVal value As Int32)
            _paperHeight = value
        End Set
    End Property

    Private _paperSource As String = String.Empty
    Public Property PaperSource() As String
        Get
            Return _paperSource
        End Get
        Set(ByVal value As String)
            _paperSource = value
        End Set
    End Property

    Private _landscape As Boolean
    Public Property Landscape() As Boolean
        Get
            Return _landscape
        End Get
        Set(ByVal Value As Boolean)
            _landscape = Value
        End Set
    End Property

    Private _marginLeft As Int32 = 50
    Public Property MarginLeft() As Int32
        Get
            Return _marginLeft
        End Get
        Set(ByVal value As Int32)
            _marginLeft = value
        End Set
    End Property

    Private _marginTop As Int32 = 50
    Public Property MarginTop() As Int32
        Get
            Return _marginTop
        End Get
        Set(ByVal value As Int32)
            _marginTop = value
        End Set
    End Property

    Private _marginBottom As Int32 = 50
    Public Property MarginBottom() As Int32
        Get
            Return _marginBottom
        End Get
        Set(ByVal value As Int32)
            _marginBottom = value
        End Set
    End Property

    Private _marginRight As Int32 = 50
    Public Property MarginRight() As Int32
        Get
            Return _marginRight
        End Get
        Set(ByVal value As Int32)
            _marginRight = value
        End Set
    End Property

    ' Read properties from XmlReader.
    Public Function ReadProperties(ByVal iterator As XPathNodeIterator) As Boolean

        ' Unlike the field reader, this one resets nothing first. A property missing from the
        ' "PageSettings" element keeps its default or any value set earlier, including values left
        ' by a previous read into the same instance. The result is always True.
        XmlUtilities.ReadProperties(iterator, Me, "PageSettings")
        Return True

    End Function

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
        Me.Dispose(True)

    End Sub
#End Region
End Class
#End Region

#Region "Page Header"
''' <summary>
''' Holds header settings: visibility, the first page it appears on, padding, file and version tags,
''' and three owned sub-objects. Fields, Line and Picture are created along with the instance, so
''' ReadProperties can fill them without checking for Nothing.
''' </summary>
Public Class LegacyHeaderPropertiesV4
    Implements IDisposable

    Private _hasFileTag As Boolean
    Public Property HasFileTag() As Boolean
        Get
            Return _hasFileTag
        End Get
        Set(ByVal Value As Boolean)
            _hasFileTag = Value
        End Set
    End Property

    Private _hasVersionTag As Boolean
    Public Property HasVersionTag() As Boolean
        Get
            Return _hasVersionTag
        End Get
        Set(ByVal Value As Boolean)
            _hasVersionTag = Value
        End Set
    End Property

    Private _visible As Boolean = True
    Public Property Visible() As Boolean
        Get
            Return _visible
        End Get
        Set(ByVal Value As Boolean)
            _visible = Value
        End Set
    End Property

    ''' <summary>
    ''' The header starts on page 2 by default, while the footer class starts on page 1.
    ''' </summary>
    Private _startPage As Int32 = 2
    Public Property StartPage() As Int32
        Get
            Return _startPage
        End Get
        Set(ByVal Value As Int32)
            _startPage = Value
        End Set
    End Property

    Private _padding As Int32 = 5
    Public Property Padding() As Int32
        Get
            Return _padding
        End Get
        Set(ByVal Value As Int32)
            _padding = Value
        End Set
    End Property

    Private _fields As LegacyFieldPropertiesV4 = New LegacyFieldPropertiesV4
    Public Property Fields() As LegacyFieldPropertiesV4
        Get
            Return _fields
        End Get
        Set(ByVal Value As LegacyFieldPropertiesV4)
            ' Replacing a sub-object does not dispose the one it replaces. Dispose releases only
            ' the objects held at that moment.
            _fields = Value
        End Set
    End Property

    Private _line As LegacyLinePropertiesV4 = New LegacyLinePropertiesV4
    Public Property Line() As LegacyLinePropertiesV4
        Get
            Return _line
        End Get
        Set(ByVal Value As LegacyLinePropertiesV4)
            _line = Value
        End Set
    End Property

    Private _picture As LegacyPicturePropertiesV4 = New LegacyPicturePropertiesV4
    Public Property Picture() As LegacyPicturePropertiesV4
        Get
            Return _picture
        End Get
        Set(ByVal Value As LegacyPicturePropertiesV4)
            _picture = Value
        End Set
    End Property

    ''' <summary>
    ''' The prefix names two things: the element whose properties are read for this object, and the
    ''' child element that is selected afterwards for the sub-objects.
    ''' </summary>
    Friend Function ReadProperties(ByVal iterator As XPathNodeIterator, prefix As String) As Boolean

        ' Process any properites at this level.
        XmlUtilities.ReadProperties(iterator.Clone, Me, prefix)

        ' Now pick up all child nodes.
        Dim nodes As XPathNodeIterator
        ' The own-level read above used a clone, so this iterator still points at the caller's
        ' node. SelectChildren then takes the children of that node whose local name equals prefix
        ' in the document namespace.
        nodes = iterator.Current.SelectChildren(prefix, "http://www.testmaker.example")
        ' The result of MoveNext is not checked, so the sub-object readers get the iterator
        ' whether or not a matching child was found.
        nodes.MoveNext()
        ' One clone is handed to Fields, Line and Picture in that order. Each reader looks for its
        ' own element name, "Fields", "Line" or "Picture", from this shared iterator.
        Dim currentLineNode As XPathNodeIterator = nodes.Clone()

        ' Read subordinates.
        Fields.ReadProperties(currentLineNode)
        Line.ReadProperties(currentLineNode)
        Picture.ReadProperties(currentLineNode)

        ' The result is always True, so callers cannot detect a missing child element from it.
        Return True

    End Function
#Region "IDisposable Support"
    Private disposedValue As Boolean ' To detect redundant calls

    ' IDisposable
    Protected Overridable Sub Dispose(disposing As Boolean)
        ' Disposal cascades to the three sub-objects, which releases the field font they hold.
        If Not Me.disposedValue Then
            If disposing Then
                ' dispose managed state (managed objects).
                If Me._fields IsNot Nothing Then
                    Me._fields.Dispose()
                End If
                If Me._line IsNot Nothing Then
                    Me._line.Dispose()
                End If
                If Me._picture IsNot Nothing Then
                    Me._picture.Dispose()
                End If
            End If
        End If
        Me.disposedValue = True
    End Sub

    ' This code added by Visual Basic to correctly implement the disposable pattern.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(disposing As Boolean) above.
        Me.Dispose(True)

    End Sub
#End Region

End Class
#End Region

#Region "Page Footer"
''' <summary>
''' Holds footer settings. Its members, defaults and reading sequence match the header class, except
''' for the default start page.
''' </summary>
Public Class LegacyFooterPropertiesV4
    Implements IDisposable

    Private _hasFileTag As Boolean
    Public Property HasFileTag() As Boolean
        Get
            Return _hasFileTag
        End Get
        Set(ByVal Value As Boolean)
            _hasFileTag = Value
        End Set
    End Property

    Private _hasVersionTag As Boolean
    Public Property HasVersionTag() As Boolean
        Get
            Return _hasVersionTag
        End Get
        Set(ByVal Value As Boolean)
            _hasVersionTag = Value
        End Set
    End Property

    Private _visible As Boolean = True
    Public Property Visible() As Boolean
        Get
            Return _visible
        End Get
        Set(ByVal Value As Boolean)
            _visible = Value
        End Set
    End Property

    ''' <summary>
    ''' A footer starts on page 1 by default, one page earlier than the header default.
    ''' </summary>
    Private _startPage As Int32 = 1
    Public Property StartPage() As Int32
        Get
            Return _startPage
        End Get
        Set(ByVal Value As Int32)
            _startPage = Value
        End Set
    End Property

    Private _padding As Int32 = 5
    Public Property Padding() As Int32
        Get
            Return _padding
        End Get
        Set(ByVal Value As Int32)
            _padding = Value
        End Set
    End Property

    Private _fields As LegacyFieldPropertiesV4 = New LegacyFieldPropertiesV4
    Public Property Fields() As LegacyFieldPropertiesV4
        Get
            Return _fields
        End Get
        Set(ByVal Value As LegacyFieldPropertiesV4)
            _fields = Value
        End Set
    End Property

    Private _line As LegacyLinePropertiesV4 = New LegacyLinePropertiesV4
    Public Property Line() As LegacyLinePropertiesV4
        Get
            Return _line
        End Get
        Set(ByVal Value As LegacyLinePropertiesV4)
            _line = Value
        End Set
    End Property

    Private _picture As LegacyPicturePropertiesV4 = New LegacyPicturePropertiesV4
    Public Property Picture() As LegacyPicturePropertiesV4
        Get
            Return _picture
        End Get
        Set(ByVal Value As LegacyPicturePropertiesV4)
            _picture = Value
        End Set
    End Property

    Friend Function ReadProperties(iterator As XPathNodeIterator, ByVal prefix As String) As Boolean

        ' Process any properites at this level.
        XmlUtilities.ReadProperties(iterator.Clone, Me, prefix)

        ' Now pick up all child nodes.
        Dim nodes As XPathNodeIterator
        ' The sequence matches the header reader: an own-level read on a clone, then the first
        ' matching child, cloned once and shared by Fields, Line and Picture in that order.
        nodes = iterator.Current.SelectChildren(prefix, "http://www.testmaker.example")
        nodes.MoveNext()
        Dim currentLineNode As XPathNodeIterator = nodes.Clone()

        ' Read subordinates.
        Fields.ReadProperties(currentLineNode)
        Line.ReadProperties(currentLineNode)
        Picture.ReadProperties(currentLineNode)

        Return True

    End Function

#Region "IDisposable Support"
    Private disposedValue As Boolean ' To detect redundant calls

    ' IDisposable
    Protected Overridable Sub Dispose(disposing As Boolean)
        ' Disposes the Fields, Line and Picture objects held now, at most once.
        If Not Me.disposedValue Then
            If disposing Then
                ' dispose managed state (managed objects).
                If Me._fields IsNot Nothing Then
                    Me._fields.Dispose()
                End If
                If Me._line IsNot Nothing Then
                    Me._line.Dispose()
                End If
                If Me._picture IsNot Nothing Then
                    Me._picture.Dispose()
                End If
            End If
        End If
        Me.disposedValue = True
    End Sub

    ' This code added by Visual Basic to correctly implement the disposable pattern.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(disposing As Boolean) above.
        Me.Dispose(True)
    End Sub
#End Region

End Class
#End Region

#Region "Lines"
''' <summary>
''' Holds a rule line for a header or footer. It starts visible and black, with width 1 and padding
''' 2.
''' </summary>
Public Class LegacyLinePropertiesV4
    Implements IDisposable

    Private _visible As Boolean = True
    Public Property Visible() As Boolean
        Get
            Return _visible
        End Get
        Set(ByVal Value As Boolean)
            _visible = Value
        End Set
    End Property

    Private _lineColor As Color = Drawing.Color.Black
    Public Property LineColor() As Color
        Get
            Return _lineColor
        End Get
        Set(ByVal Value As Color)
            _lineColor = Value
        End Set
    End Property

    Private _lineWidth As Int32 = 1
    Public Property LineWidth() As Int32
        Get
            Return _lineWidth
        End Get
        Set(ByVal Value As Int32)
            _lineWidth = Value
        End Set
    End Property

    Private _linePadding As Int32 = 2
    Public Property LinePadding() As Int32
        Get
            Return _linePadding
        End Get
        Set(ByVal Value As Int32)
            _linePadding = Value
        End Set
    End Property

    ''' <summary>
    ''' Reads the "Line" element without resetting anything first, so values missing from the XML
    ''' keep the defaults or earlier values. The result is always True.
    ''' </summary>
    Public Function ReadProperties(iterator As XPathNodeIterator) As Boolean

        XmlUtilities.ReadProperties(iterator, Me, "Line")
        Return True

    End Function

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
        Me.Dispose(True)

    End Sub
#End Region

End Class
#End Region

#Region "Pictures"
' Class to manage logos for headers and footers
Public Class LegacyPicturePropertiesV4
    Implements IDisposable

    ''' <summary>
    ''' A new instance starts with the picture hidden. ReadProperties sets it to False again before
    ''' reading.
    ''' </summary>
    Private _pictureVisible As Boolean
    Public Property PictureVisible() As Boolean
        Get
            Return _pictureVisible
        End Get
        Set(ByVal Value As Boolean)
            _pictureVisible = Value
        End Set
    End Property

    ''' <summary>
    ''' Center is the starting alignment, and ReadProperties does not reset it.
    ''' </summary>
    Private _alignment As Enumerations.AlignmentEnumerationB = Enumerations.AlignmentEnumerationB.Center
    Public Property PictureAlign() As Enumerations.AlignmentEnumerationB
        Get
            Return _alignment
        End Get
        Set(ByVal Value As Enumerations.AlignmentEnumerationB)
            _alignment = Value
        End Set
    End Property

    Private _image As Drawing.Image
    Public Property Image() As Drawing.Image
        Get
            Return _image
        End Get
        Set(ByVal Value As Drawing.Image)
            _image = Value
        End Set
    End Property

    Private _myPicture As String = String.Empty
    Public Property MyPicture() As String
        Get
            Return _myPicture
        End Get
        Set(ByVal Value As String)
            _myPicture = Value
        End Set
    End Property

    ''' <summary>
    ''' The frame height starts at 48 and keeps that value unless the stored "Picture" element
    ''' supplies another.
    ''' </summary>
    Private _frameHeight As Int32 = 48
    Public Property FrameHeight() As Int32
        Get
            Return _frameHeight
        End Get
        Set(ByVal Value As Int32)
            _frameHeight = Value
        End Set
    End Property

    Public Function ReadProperties(iterator As XPathNodeIterator) As Boolean

        ' Before the stored values are applied, Image becomes a clone of a built-in resource image
        ' and the picture is hidden. A document with no stored image or visibility therefore shows
        ' that resource image, kept hidden.
        Image = ImageUtilities.GetClonedImage(My.Resources.Coloring1)
        PictureVisible = False
        XmlUtilities.ReadProperties(iterator, Me, "Picture")
        Return True

    End Function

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
        Me.Dispose(True)

    End Sub
#End Region

End Class
#End Region
#End Region

#Region "Main dialog"

#Region "Lines for title group"
' Class to define common line attributes.
Public Class LinePropertiesTitleGroup
    Implements IDisposable, ICloneable

    ''' <summary>
    ''' All fields are value types, so MemberwiseClone gives a fully independent copy. The disposed
    ''' flag is copied as well.
    ''' </summary>
    Public Function Clone() As Object Implements ICloneable.Clone

        Dim myClone As LinePropertiesTitleGroup = CType(Me.MemberwiseClone, LinePropertiesTitleGroup)
        Return myClone

    End Function

    Private _lineVisible As Boolean = True
    ''' <summary>
    ''' These attributes control how the property appears in a property grid: whether it is listed,
    ''' under which category, with what label and what help text.
    ''' </summary>
    <Browsable(True), Category("01Lines")>
    <DisplayName("Visible")>
    <Description("Determines whether lines are visible under the fields and title.")>
    Public Property LineVisible() As Boolean
        Get
            Return _lineVisible
        End Get
        Set(ByVal Value As Boolean)
            _lineVisible = Value
        End Set
    End Property

    Private _lineColor As Color = Drawing.Color.Black
    <Browsable(True), Category("01Lines")>
    <DisplayName("Color")>
    <Description("Specifies the color used to display the lines. Press the ellipsis button to display the color selection dialog.")>
    Public Property LineColor() As Color
        Get
            Return _lineColor
        End Get
        Set(ByVal Value As Color)
            _lineColor = Value
        End Set
    End Property

    Private _lineWidth As Int32 = 1
    ''' <summary>
    ''' RadRange attaches the 1 to 10 range for the editor. The setter itself does not check the
    ''' value, so code that assigns directly can store any Int32.
    ''' </summary>
    <Browsable(True), Category("01Lines")>
    <DisplayName("Width")>
    <Description("Sets the width of the lines in 100ths of an inch. Valid range is 1 to 10.")>
    <RadRange(1, 10)>
    Public Property LineWidth() As Int32
        Get
            Return _lineWidth
        End Get
        Set(ByVal Value As Int32)
            _lineWidth = Value
        End Set
    End Property
    ''' <summary>
    ''' With a Nothing writer, nothing is written and Nothing is returned. Otherwise the writer
    ''' returned by XmlUtilities is passed back so that callers can keep writing other elements.
    ''' </summary>
    Public Function WriteProperties(writer As System.Xml.XmlWriter) As System.Xml.XmlWriter

        If writer IsNot Nothing Then

            ' Write element for line properties.
            writer = XmlUtilities.WriteProperties(writer, Me, "Lines")

        End If

        Return writer

    End Function

    ''' <summary>
    ''' Reads the same "Lines" element name that WriteProperties uses, so values written by this
    ''' class can be read back. The result is always True.
    ''' </summary>
    Public Function ReadProperties(iterator As XPathNodeIterator) As Boolean

        XmlUtilities.ReadProperties(iterator, Me, "Lines")
        Return True

    End Function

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
        Me.Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region

End Class
#End Region

#Region "Padding"
''' <summary>
''' Holds four padding sides that each start at 6. There is no link between the sides and no
''' disposable state.
''' </summary>
<Serializable()>
Public Class PaddingProperties
    Implements ICloneable

    Private _paddingTop As Int32 = 6
    Private _paddingBottom As Int32 = 6
    Private _paddingLeft As Int32 = 6
    Private _paddingRight As Int32 = 6

    ''' <summary>
    ''' The four sides are integers, so the memberwise copy is independent of the source.
    ''' </summary>
    Public Function Clone() As Object Implements ICloneable.Clone

        Dim myClone As PaddingProperties = CType(Me.MemberwiseClone, PaddingProperties)
        Return myClone

    End Function

    Public Property PaddingTop() As Int32
        Get
            Return _paddingTop
        End Get
        Set(ByVal Value As Int32)
            _paddingTop = Value
        End Set
    End Property

    Public Property PaddingBottom() As Int32
        Get
            Return _paddingBottom
        End Get
        Set(ByVal Value As Int32)
            _paddingBottom = Value
        End Set
    End Property

    Public Property PaddingLeft() As Int32
        Get
            Return _paddingLeft
        End Get
        Set(ByVal Value As Int32)
            _paddingLeft = Value
        End Set
    End Property

    Public Property PaddingRight() As Int32
        Get
            Return _paddingRight
        End Get
        Set(ByVal Value As Int32)
            _paddingRight = Value
        End Set
    End Property

    ''' <summary>
    ''' The writer passed in is returned, not the value returned by XmlUtilities.WriteProperties.
    ''' </summary>
    Public Function WriteProperties(writer As System.Xml.XmlWriter) As System.Xml.XmlWriter

        If writer IsNot Nothing Then

            XmlUtilities.WriteProperties(writer, Me, "Padding")

        End If

        Return writer
    End Function

    Public Sub ReadProperties(iterator As XPathNodeIterator)

        ' A Nothing iterator is skipped, and the current padding values stay as they are.
        If iterator IsNot Nothing Then

            XmlUtilities.ReadProperties(iterator, Me, "Padding")

        End If

    End Sub
End Class
#End Region

''' <summary>
''' Use this instance to hold padding for various items on the form.
''' </summary>
Public Class PaddingProperties2
    Implements IDisposable, ICloneable

#Region "Declarations"
    ''' <summary>
    ''' This field holds the common value while all four sides agree, and -1 once any side has been
    ''' set to a different value. All five fields start at 5, so the rule holds for a new instance.
    ''' </summary>
    Private _paddingAll As Int32 = 5
    <Browsable(True), Category("Padding")>
    <DisplayName("00All")>
    <RadRange(1, 10)>
    Public Property PaddingAll() As Int32
        Get
            Return _paddingAll
        End Get
        Set(ByVal Value As Int32)
            ' Setting PaddingAll overwrites all four sides. For example, PaddingAll = 3 makes
            ' Left, Right, Top and Bottom all 3.
            _paddingAll = Value
            _paddingLeft = Value
            _paddingRight = Value
            _paddingTop = Value
            _paddingBottom = Value
        End Set
    End Property

    Private _paddingLeft As Int32 = 5
    <Browsable(True), Category("Padding")>
    <DisplayName("01Left")>
    <RadRange(1, 10)>
    Public Property PaddingLeft() As Int32
        Get
            Return _paddingLeft
        End Get
        Set(ByVal Value As Int32)
            _paddingLeft = Value
            ' Worked trace: with All = 5, setting Left = 7 makes All -1. Setting Left back to 5
            ' then compares 5 with -1, so All stays -1 until PaddingAll is assigned again. Setting
            ' Left = 5 while All is 5 leaves All at 5. Right, Top and Bottom below follow the same
            ' rule.
            If Value <> _paddingAll Then _paddingAll = -1
        End Set
    End Property

    Private _paddingRight As Int32 = 5
    <Browsable(True), Category("Padding")>
    <DisplayName("02Right")>
    <RadRange(1, 10)>
    Public Property PaddingRight() As Int32
        Get
            Return _paddingRight
        End Get
        Set(ByVal Value As Int32)
            _paddingRight = Value
            If Value <> _paddingAll Then _paddingAll = -1
        End Set
    End Property

    Private _paddingTop As Int32 = 5
    <Browsable(True), Category("Padding")>
    <DisplayName("03Top")>
    <RadRange(1, 10)>
    Public Property PaddingTop() As Int32
        Get
            Return _paddingTop
        End Get
        Set(ByVal Value As Int32)
            _paddingTop = Value
            If Value <> _paddingAll Then _paddingAll = -1
        End Set
    End Property

    Private _paddingBottom As Int32 = 5
    <Browsable(True), Category("Padding")>
    <DisplayName("04Bottom")>
    <RadRange(1, 10)>
    Public Property PaddingBottom() As Int32
        Get
            Return _paddingBottom
        End Get
        Set(ByVal Value As Int32)
            _paddingBottom = Value
            If Value <> _paddingAll Then _paddingAll = -1
        End Set
    End Property
#End Region

#Region "Serialization"
    ''' <summary>
    ''' The prefix lets the same padding type be written under different element names. A Nothing
    ''' writer is passed back as Nothing.
    ''' </summary>
    Friend Function WriteProperties(writer As System.Xml.XmlWriter, prefix As String) As System.Xml.XmlWriter

        If writer IsNot Nothing Then
            writer = XmlUtilities.WriteProperties(writer, Me, prefix)
        End If

        Return writer

    End Function

    Friend Function ReadProperties(iterator As XPathNodeIterator, prefix As String) As Boolean

        ' The iterator is cloned so that the caller's position does not move. A Nothing iterator
        ' raises NullReferenceException here. The order in which properties are assigned matters:
        ' if PaddingAll is applied after the sides, its value replaces all four.
        XmlUtilities.ReadProperties(iterator.Clone, Me, prefix)
        Return True

    End Function
#End Region

    Public Function Clone() As Object Implements ICloneable.Clone

        ' All fields are integers, so the memberwise copy is independent, including the current -1
        ' or common value of PaddingAll.
        Dim myClone As PaddingProperties2 = CType(Me.MemberwiseClone, PaddingProperties2)
        Return myClone

    End Function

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
        Me.Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region

End Class
#End Region

#Region "Page items"

#Region "Ellipse used in Rating Community Feedback"
''' <summary>
''' Defines an ellipse that is used in Ratings Program Area Evaluations
''' </summary>
Public Class MyEllipse
    Inherits Particle

    ''' <summary>
    ''' Left, Top and Diameter are stored unzoomed and without any offset. DrawEllipses applies the
    ''' zoom and the offsets at draw time.
    ''' </summary>
    Private _top As Decimal
    Public Property Top() As Decimal
        Get
            Return _top
        End Get
        Set(ByVal value As Decimal)
            _top = value
        End Set
    End Property

    Private _diameter As Decimal
    Public Property Diameter() As Decimal
        Get
            Return _diameter
        End Get
        Set(ByVal value As Decimal)
            _diameter = value
        End Set
    End Property

    Private _left As Decimal
    Public Property Left() As Decimal
        Get
            Return _left
        End Get
        Set(ByVal value As Decimal)
            _left = value
        End Set
    End Property

    Private _filled As Boolean
    Public Property Filled() As Boolean
        Get
            Return _filled
        End Get
        Set(ByVal value As Boolean)
            _filled = value
        End Set
    End Property

    Private _color As Color = Drawing.Color.Black
    Public Property Color() As Color
        Get
            Return _color
        End Get
        Set(ByVal value As Color)
            _color = value
        End Set
    End Property

    ''' <summary>
    ''' The fill color is used only when an answer key is drawn and Filled is True. The outline
    ''' always uses Color.
    ''' </summary>
    Private _fillColor As Color = Drawing.Color.Red
    Public Property FillColor() As Color
        Get
            Return _fillColor
        End Get
        Set(ByVal value As Color)
            _fillColor = value
        End Set
    End Property

    Private _visible As Boolean = True
    Public Property Visible() As Boolean
        Get
            Return _visible
        End Get
        Set(ByVal value As Boolean)
            _visible = value
        End Set
    End Property

    ''' <summary>
    ''' RowIndex is only stored. None of the drawing code here reads it.
    ''' </summary>
    Private _rowIndex As Int32
    Public Property RowIndex() As Int32
        Get
            Return _rowIndex
        End Get
        Set(ByVal value As Int32)
            _rowIndex = value
        End Set
    End Property

    Public Sub New()
        MyBase.new()

    End Sub

    ''' <summary>
    ''' This constructor sets appearance only. Left and Top stay 0 until SetLocation or the
    ''' properties are assigned.
    ''' </summary>
    Public Sub New(diameter As Decimal, objColor As Color, objFillColor As Color, visible As Boolean, filled As Boolean)

        MyBase.new()

        Me.Diameter = diameter
        Me.Color = objColor
        Me.FillColor = objFillColor
        Me.Visible = visible
        Me.Filled = filled

    End Sub

    ''' <summary>
    ''' Sets both coordinates of the upper left corner of the bounding square, in the same unzoomed
    ''' units as Diameter.
    ''' </summary>
    Public Sub SetLocation(ByVal left As Decimal, ByVal top As Decimal)
        ' Positions object based on upper left corner.
        Me.Left = left
        Me.Top = top
    End Sub

    Friend Overrides Sub Draw(myGraphics As Graphics, zoom As Decimal, leftOffset As Int32, topOffset As Int32, myStringFormat As StringFormat, key As Boolean, drawToPrinter As Boolean)

        ' Filter for key and hide on key.
        If Not Me.IsAnswerKey And Not Me.IsHideOnKey Then Me.DrawEllipses(myGraphics, zoom, leftOffset, topOffset, myStringFormat, key, drawToPrinter)
        ' An ordinary item, with neither flag set, is drawn in both modes. An answer-key item is
        ' drawn only when key is True, and a hide-on-key item only when key is False. An item with
        ' both flags set is drawn once in either mode.
        If Me.IsAnswerKey And key = True Then Me.DrawEllipses(myGraphics, zoom, leftOffset, topOffset, myStringFormat, key, drawToPrinter)
        If Me.IsHideOnKey And key = False Then Me.DrawEllipses(myGraphics, zoom, leftOffset, topOffset, myStringFormat, key, drawToPrinter)

    End Sub

    Private Sub DrawEllipses(myGraphics As Graphics, zoom As Decimal, leftOffset As Int32, topOffset As Int32, objStringFormat As StringFormat, key As Boolean, drawToPrinter As Boolean)
        ' The brush and pen start as Nothing so that the Finally block can tell whether they were
        ' created before an exception.
        Dim myFillColor As SolidBrush = Nothing
        Dim myPen As Pen = Nothing
        Try
            myFillColor = New SolidBrush(_fillColor)
            myPen = New Drawing.Pen(_color)
            ' The outline width is fixed at 0.6 and does not scale with zoom.
            myPen.Width = 0.6F
            Dim myRectangleF As Drawing.RectangleF
            Dim resultLeft As Decimal
            Dim resultTop As Decimal
            Dim resultWidth As Decimal
            Dim resultHeight As Decimal
            ' The position is zoomed and then shifted by the offsets. For example, Left 10, Top
            ' 20, Diameter 4, zoom 1.5, leftOffset 5 and topOffset 3 give a rectangle at (10, 27)
            ' that is 6 by 6.
            resultLeft = Me.Left * zoom - leftOffset
            resultTop = Me.Top * zoom - topOffset
            resultWidth = Me.Diameter * zoom
            resultHeight = Me.Diameter * zoom

            ' Ensure any decimal values, even if very small, are shown
            myRectangleF = New RectangleF(CType(resultLeft, Single), CType(resultTop, Single), CType(resultWidth, Single), CType(resultHeight, Single))

            ' The fill is drawn before the outline, so the outline stays on top of it. Outside key
            ' mode an ellipse is never filled, even when Filled is True.
            If key = True Then
                If Me.Filled Then
                    myGraphics.FillEllipse(myFillColor, myRectangleF)
                End If
            End If

            ' Visible controls only the outline. A hidden but filled ellipse still shows its fill
            ' on the answer key.
            If Me.Visible Then
                myGraphics.DrawEllipse(myPen, myRectangleF)
            End If

        Finally
            'Dispose of the brush and pen
            If myFillColor IsNot Nothing Then
                ' The brush and pen are disposed in Finally, so they are released even when
                ' drawing throws.
                myFillColor.Dispose()
            End If
            If myPen IsNot Nothing Then
                myPen.Dispose()
            End If
        End Try

    End Sub

#Region "IDisposable Support"
    Private disposedValue As Boolean

    ' IDisposable
    Protected Overrides Sub Dispose(disposing As Boolean)
        ' The base Dispose runs in Finally, so the Particle cleanup happens even if the local
        ' steps fail.
        Try
            If Not Me.disposedValue Then
                If disposing Then
                End If
            End If
            Me.disposedValue = True
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

#End Region

End Class
#End Region

#End Region

''' <summary>
''' A collection of ellipses that owns its items: disposing the collection disposes every ellipse in
''' it.
''' </summary>
Public Class EllipseCollection
    Inherits Collections.ObjectModel.Collection(Of MyEllipse)
    Implements IDisposable

    Public Sub New()
        MyBase.New()

    End Sub

    ''' <summary>
    ''' Returns the diameter of the first ellipse, or 0 when the collection is empty. For example,
    ''' items with diameters 12 and 8 give 12.
    ''' </summary>
    Public Function AcquireFirstEllipseDiameter() As Decimal

        Dim returnValue As Decimal
        If Me.Items.Count > 0 Then
            returnValue = Me.Items(0).Diameter
        Else
            returnValue = 0
        End If
        Return returnValue

    End Function
#Region "IDisposable Support"
    Private disposedValue As Boolean

    ' IDisposable
    Protected Overridable Sub Dispose(disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
                ' dispose managed state (managed objects).
                For Each myEllipse In Me
                    ' Nothing entries are skipped, because Collection(Of T) accepts them.
                    If myEllipse IsNot Nothing Then
                        myEllipse.Dispose()
                    End If
                Next
                ' Clearing after disposal keeps the collection from still holding ellipses that
                ' are already disposed.
                Me.Clear()
            End If
        End If
        Me.disposedValue = True
    End Sub

    ' This code added by Visual Basic to correctly implement the disposable pattern.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(disposing As Boolean) above.
        Me.Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region

End Class

''' <summary>
''' Holds an image and a second image kept alongside it. Both are owned by the instance and released
''' on Dispose.
''' </summary>
Public Class MyImage
    Implements IDisposable, ICloneable

    Public Sub New()
        MyBase.New()

    End Sub

    Private _image As Drawing.Image
    Public Property Image() As Drawing.Image
        Get
            Return _image
        End Get
        Set(ByVal Value As Drawing.Image)
            _image = Value
        End Set
    End Property

    Private _originalImage As Drawing.Image
    ''' <summary>
    ''' XmlIgnore keeps this property out of XmlSerializer output, so only Image is written.
    ''' </summary>
    <Xml.Serialization.XmlIgnore>
    Public Property OriginalImage() As Drawing.Image
        Get
            Return _originalImage
        End Get
        Set(ByVal Value As Drawing.Image)
            _originalImage = Value
        End Set
    End Property

    Public Function Clone() As Object Implements System.ICloneable.Clone

        ' MemberwiseClone alone would leave the copy pointing at the same two images, which each
        ' instance's Dispose would release. Both references are therefore replaced with the
        ' results of ImageUtilities.GetClonedImage.
        Dim result As MyImage = CType(Me.MemberwiseClone, MyImage)
        result.Image = ImageUtilities.GetClonedImage(Me.Image)
        result.OriginalImage = ImageUtilities.GetClonedImage(Me.OriginalImage)

        Return result

    End Function

#Region "IDisposable Support"
    Private disposedValue As Boolean ' To detect redundant calls

    ' IDisposable
    Protected Overridable Sub Dispose(disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
                ' Each image is disposed and then set to Nothing, so the properties return Nothing
                ' after disposal rather than a disposed image.
                If _image IsNot Nothing Then
                    _image.Dispose()
                    _image = Nothing
                End If
                If _originalImage IsNot Nothing Then
                    _originalImage.Dispose()
                    _originalImage = Nothing
                End If
            End If
        End If
        Me.disposedValue = True
    End Sub

    ' This code added by Visual Basic to correctly implement the disposable pattern.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(disposing As Boolean) above.
        Me.Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region

End Class
