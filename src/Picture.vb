''' <summary>
''' An image placed in a column, a header, a footer or a title group. DisplayWidth and
''' DisplayHeight are its drawn size in unzoomed drawing units; Alignment is the alignment text
''' of the item it comes from ("Left", "Top Center", "Right of Text", ...).
''' </summary>
Public Class Picture
    Inherits Particle
    Implements ICloneable

    Public Property Image As Image
    Public Property Visible As Boolean = True
    Public Property Alignment As String = String.Empty
    Public Property Left As Decimal
    Public Property Top As Decimal
    Public Property DisplayWidth As Decimal
    Public Property DisplayHeight As Decimal

    ''' <summary>
    ''' Takes the display size from the image's own size and resolution.
    ''' </summary>
    Public Sub SetImageDisplayDimensions()
        If Image Is Nothing Then Exit Sub
        DisplayWidth = ImageUtilities.GetImageDisplayWidth(Image)
        DisplayHeight = ImageUtilities.GetImageDisplayHeight(Image)
    End Sub

    ''' <summary>
    ''' Sets the display width and keeps the aspect ratio. A picture 200 by 100 set to 150 becomes
    ''' 150 by 75.
    ''' </summary>
    Public Sub AdjustDisplayDimensionsForWidth(width As Decimal)
        If DisplayWidth > 0 Then DisplayHeight = DisplayHeight * width / DisplayWidth
        DisplayWidth = width
    End Sub

    ''' <summary>
    ''' Sets the display height and keeps the aspect ratio.
    ''' </summary>
    Public Sub AdjustDisplayDimensionsForHeight(height As Decimal)
        If DisplayHeight > 0 Then DisplayWidth = DisplayWidth * height / DisplayHeight
        DisplayHeight = height
    End Sub

    ''' <summary>
    ''' The answer-key filter of the other particles: answer-key pictures (such as answer images)
    ''' appear only on the key.
    ''' </summary>
    Friend Overrides Sub Draw(myGraphics As Graphics, zoom As Decimal, leftOffset As Integer, topOffset As Integer, myStringFormat As StringFormat, key As Boolean, drawToPrinter As Boolean)
        If (Not IsAnswerKey AndAlso Not IsHideOnKey) OrElse (IsAnswerKey AndAlso key) OrElse (IsHideOnKey AndAlso Not key) Then
            Draw(myGraphics, zoom, leftOffset, topOffset)
        End If
    End Sub

    Friend Overloads Sub Draw(myGraphics As Graphics, zoom As Decimal, leftOffset As Integer, topOffset As Integer)
        If Not Visible OrElse Image Is Nothing Then Exit Sub
        myGraphics.DrawImage(Image, CSng(Left * zoom - leftOffset), CSng(Top * zoom - topOffset), CSng(DisplayWidth * zoom), CSng(DisplayHeight * zoom))
    End Sub

    ''' <summary>
    ''' The copy holds its own image, so disposing one never disposes the other's.
    ''' </summary>
    Public Function Clone() As Object Implements ICloneable.Clone
        Dim result As Picture = CType(MemberwiseClone(), Picture)
        result.Image = ImageUtilities.GetClonedImage(Image)
        Return result
    End Function

    Private disposedValue As Boolean

    Protected Overrides Sub Dispose(disposing As Boolean)
        Try
            If Not disposedValue AndAlso disposing AndAlso Image IsNot Nothing Then
                Image.Dispose()
                Image = Nothing
            End If
            disposedValue = True
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
