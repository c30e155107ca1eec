' Settings for the picture shown in a title group: visibility, alignment, the Image object with
' its display name, and a height adjustment whose default is 160. A new instance starts with an
' image produced from My.Resources.Coloring1 and the name "Default Picture". ReadProperties
' disposes the current image, restores that default and a hidden picture, then applies saved
' values through XmlUtilities.ReadProperties under "Picture", and WriteProperties writes under the
' same name. Clone gives the copy a separate image, and Dispose releases the image held in the
' field.
Imports System.ComponentModel
Imports System.Xml
Imports System.Xml.XPath
Imports System.Xml.Serialization
Imports ZallaLor.RalleFen.Enumerations

Public Class PicturePropertiesTitleGroup
    Implements IDisposable
    Implements ICloneable

    Private _pictureVisible As Boolean
    <Browsable(True), Category("01Design"), DisplayName("Visible"), _
  Description("Determines whether the picture is displayed in the title group.")> _
    Public Property PictureVisible() As Boolean
        Get
            Return _pictureVisible
        End Get
        Set(ByVal value As Boolean)
            _pictureVisible = value
        End Set
    End Property

    Private _alignment As AlignmentEnumerationB = AlignmentEnumerationB.Center
    <Browsable(True), Category("01Design"), DisplayName("Alignment"), _
     Description("Specifies the alignment of the picture in the title group.")> _
    Public Property PictureAlign() As AlignmentEnumerationB
        Get
            Return _alignment
        End Get
        Set(ByVal value As AlignmentEnumerationB)
            _alignment = value
        End Set
    End Property

    ''' <summary>
    ''' Not shown in the grid. Assigning through the setter leaves the previous image undisposed, so
    ''' the caller remains responsible for it.
    ''' </summary>
    Private _myImage As Image
    <Browsable(False)> _
    Public Property MyImage() As Image
        Get
            Return _myImage
        End Get
        Set(ByVal value As Image)
            _myImage = value
        End Set
    End Property

    Private _myPicture As String = String.Empty
    <Browsable(True), Category("01Design"), DisplayName("Image"), _
    Description("To select or modify a picture, click the ellipsis button to display the Picture Editor.")> _
    Public Property MyPicture() As String
        Get
            Return _myPicture
        End Get
        Set(ByVal value As String)
            _myPicture = value
        End Set
    End Property

    ''' <summary>
    ''' Defaults to 160. Values outside 10 to 800 are not rejected by the setter; that range is
    ''' declared only in the RadRange attribute for the grid editor.
    ''' </summary>
    Private _frameHeight As Integer = 160
    <Browsable(True), Category("01Design"), DisplayName("Size Adjustment"), _
     Description("Adjusts the height of the picture in 100ths of an inch (25 = 1/4 inch, 40 = 1 cm). The picture width is automatically adjusted to maintain the image's aspect ratio. This setting is only an adjustment and does not change the actual size of the image. Valid range is 10 to 800."), Telerik.WinControls.UI.RadRange(10, 800)> _
       Public Property FrameHeight() As Integer
        Get
            Return _frameHeight
        End Get
        Set(ByVal value As Integer)
            _frameHeight = value
        End Set
    End Property

    Sub New()
        If Me.MyImage Is Nothing Then
            ' The default comes from ImageUtilities.GetClonedImage, because this object later
            ' disposes its image in ReadProperties and Dispose.
            Me.MyImage = ImageUtilities.GetClonedImage(My.Resources.Coloring1)
            Me.MyPicture = "Default Picture"
        End If


    End Sub


    ''' <summary>
    ''' Passing Nothing skips writing and returns Nothing; otherwise the writer returned by
    ''' XmlUtilities is handed back for further use.
    ''' </summary>
    Public Function WriteProperties(ByVal writer As XmlWriter) As XmlWriter
        If writer IsNot Nothing Then
            writer = XmlUtilities.WriteProperties(writer, Me, "Picture")
        End If

        Return writer
    End Function

    Public Function ReadProperties(ByVal iterator As XPathNodeIterator) As Boolean
        ' The old image is disposed before the default replaces it, and PictureVisible starts
        ' False. Anything the XML does not set stays at these defaults, and True is returned in
        ' every case.
        If Me.MyImage IsNot Nothing Then
            Me.MyImage.Dispose()
        End If
        Me.MyImage = ImageUtilities.GetClonedImage(My.Resources.Coloring1)
        Me.PictureVisible = False
        XmlUtilities.ReadProperties(iterator, Me, "Picture")

        Return True
    End Function

    Public Function Clone() As Object Implements ICloneable.Clone
        ' The shallow copy shares the Image reference, so the clone gets its own image to keep
        ' disposal of one object from affecting the other.
        Dim myClone As PicturePropertiesTitleGroup = CType(Me.MemberwiseClone(), PicturePropertiesTitleGroup)
        If Me.MyImage IsNot Nothing Then
            myClone.MyImage = ImageUtilities.GetClonedImage(Me.MyImage)
        End If

        Return myClone
    End Function

#Region " IDisposable Support "
    ' Do not change or add Overridable to these methods.
    ' Put cleanup code in Dispose(ByVal disposing As Boolean).
    Private disposedValue As Boolean ' To detect redundant calls

    ''' <summary>
    ''' Releases MyImage.
    ''' </summary>
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
                ' Disposes the field directly and clears it, leaving MyImage as Nothing
                ' afterwards.
                If _myImage IsNot Nothing Then
                    _myImage.Dispose()
                    _myImage = Nothing
                End If
            End If
        End If
        Me.disposedValue = True
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(ByVal disposing As Boolean) above.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region
End Class
