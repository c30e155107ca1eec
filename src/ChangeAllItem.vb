''' <summary>
''' The word pair of the spelling check's last Change All: every item of the test has BadWord
''' replaced by NewWord. Dispose forgets the pair.
''' </summary>
Public Class ChangeAllItem
    Implements IDisposable

    Public Property BadWord As String = String.Empty
    Public Property NewWord As String = String.Empty

    Public Sub Dispose() Implements IDisposable.Dispose
        BadWord = String.Empty
        NewWord = String.Empty
    End Sub
End Class
