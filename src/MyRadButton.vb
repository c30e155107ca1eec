Imports Telerik.WinControls.UI

''' <summary>
''' A button that takes its image from the program's images by name (ImageName) at a design size
''' (ImageSize), scaled to the interface. EnabledImage and DisabledImage, when set, are the images
''' it shows while IsDisabled is off or on.
''' </summary>
Public Class MyRadButton
    Inherits RadButton

    Private _imageName As String = String.Empty
    Private _imageSize As Integer = 16
    Private _isDisabled As Boolean

    Public Property ImageName As String
        Get
            Return _imageName
        End Get
        Set(ByVal value As String)
            _imageName = If(value, String.Empty)
            LoadNamedImage()
        End Set
    End Property

    Public Property ImageSize As Integer
        Get
            Return _imageSize
        End Get
        Set(ByVal value As Integer)
            _imageSize = value
            LoadNamedImage()
        End Set
    End Property

    Public Property EnabledImage As Image
    Public Property DisabledImage As Image

    Public Property IsDisabled As Boolean
        Get
            Return _isDisabled
        End Get
        Set(ByVal value As Boolean)
            _isDisabled = value
            Dim stateImage As Image = If(value, DisabledImage, EnabledImage)
            If stateImage IsNot Nothing Then Image = stateImage
        End Set
    End Property

    Private Sub LoadNamedImage()
        If _imageName.Length > 0 Then Image = ScaledImages.GetScaledImage(_imageName, _imageSize)
    End Sub
End Class
