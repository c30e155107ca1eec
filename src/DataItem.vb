''' <summary>
''' Holds one item's flags, positions, type counts, marks, classification text and question text as
''' settable properties, and can copy itself through ICloneable.
''' </summary>
Public Class DataItem : Implements ICloneable
    Public Property IsActive As Boolean
    Public Property IsEvaluationItem As Boolean
    Public Property Status As String = "Complete"
    Public Property ItemIndex As Integer
    ''' <summary>
    ''' Unlike most of the other string properties, this has no initializer, so it is Nothing rather
    ''' than an empty string until it is assigned; callers that read it before assignment must
    ''' handle Nothing.
    ''' </summary>
    Public Property QuestionNumber As String
    Public Property MyType As String = String.Empty
    Public Property MyTypeCount As Integer
    ''' <summary>
    ''' This is also Nothing until it is set.
    ''' </summary>
    Public Property MyTypeCountOfTotal As String
    Public Property MyTypeAndCount As String = String.Empty
    Public Property MarksValue As Decimal
    Public Property Level As String = String.Empty
    Public Property Category As String = String.Empty
    Public Property Group As String = String.Empty
    Public Property Objective As String = String.Empty
    Public Property Standard As String = String.Empty
    Public Property Tag1 As String = String.Empty
    Public Property Tag2 As String = String.Empty
    Public Property Tag3 As String = String.Empty
    Public Property Notes As String = String.Empty
    Public Property HasPicture As String = String.Empty
    Public Property Question As String = String.Empty
    Public Property IsQuestion As Boolean
    Public Property IsSample As Boolean
    Public Property KeepTogether As Boolean
    Public Property HasKeepTogether As Boolean
    Public Property IsNumberingRestart As Boolean
    Public Property OriginalIndex As Integer
    Public Property Index As Integer
    Public Property ItemGuid As String = String.Empty

    ''' <summary>
    ''' Returns Object, so callers cast the result back to DataItem.
    ''' </summary>
    Public Function Clone() As Object Implements ICloneable.Clone
        ' MemberwiseClone makes a shallow copy. Every property here is a value type or an
        ' immutable String, so later changes to the clone's properties never show up in the
        ' original.
        Dim U As DataItem = CType(MemberwiseClone(), DataItem)
        Return U
    End Function
End Class
