Imports Telerik.WinControls.UI

''' <summary>
''' A toggle button that takes its image from the program's images by name (ImageName) at a
''' design size (ImageSize), scaled to the interface.
''' </summary>
Public Class MyRadToggleButton
    Inherits RadToggleButton

    Private _imageName As String = String.Empty
    Private _imageSize As Integer = 16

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

    Private Sub LoadNamedImage()
        If _imageName.Length > 0 Then Image = ScaledImages.GetScaledImage(_imageName, _imageSize)
    End Sub
End Class
