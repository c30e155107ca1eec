''' <summary>
''' Orders strings as people read them: runs of digits by their value ("Item 2" before "Item 10")
''' and the rest by the current culture, ignoring case.
''' </summary>
Public Class MyStringComparer
    Implements IComparer(Of String)

    Public Function Compare(ByVal x As String, ByVal y As String) As Integer Implements IComparer(Of String).Compare
        If x Is Nothing OrElse y Is Nothing Then Return If(x Is Nothing, If(y Is Nothing, 0, -1), 1)
        Dim partsX = Text.RegularExpressions.Regex.Split(x, "(\d+)")
        Dim partsY = Text.RegularExpressions.Regex.Split(y, "(\d+)")
        For i As Integer = 0 To Math.Min(partsX.Length, partsY.Length) - 1
            Dim result As Integer
            Dim numberX, numberY As Decimal
            If Decimal.TryParse(partsX(i), numberX) AndAlso Decimal.TryParse(partsY(i), numberY) Then
                result = numberX.CompareTo(numberY)
            Else
                result = String.Compare(partsX(i), partsY(i), StringComparison.CurrentCultureIgnoreCase)
            End If
            If result <> 0 Then Return result
        Next
        Return partsX.Length.CompareTo(partsY.Length)
    End Function

End Class
