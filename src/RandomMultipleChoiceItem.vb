''' <summary>
''' One multiple-choice answer held while UItemMultipleChoice shuffles its rows. Like
''' RandomOrderItem, the strings start as Nothing and the three images as Nothing.
''' </summary>
Public Class RandomMultipleChoiceItem
    Public Property Text As String
    Public Property RichText As String
    Public Property Answer As Boolean
    Public Property Active As Boolean
    Public Property Locked As Boolean
    Public Property Image As Drawing.Image
    Public Property OriginalImage As Drawing.Image
    Public Property Thumbnail As Drawing.Image
End Class
