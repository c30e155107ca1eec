''' <summary>
''' The list of recently opened tests kept in the application settings, newest first.
''' </summary>
Public Module RecentTestUtilities

    Private Const MaximumRecentTests As Integer = 20

    ''' <summary>
    ''' Puts the file first in the list, removing an earlier entry for the same path (in any letter
    ''' case), and drops the oldest entries past the maximum.
    ''' </summary>
    Public Sub AddToRecentDocuments(ByVal filePath As String)
        RemoveFromRecentDocuments(filePath)
        Dim recentTests As TCollection(Of RecentTest) = RadFormWorkspace.AppSettings.RecentTests
        recentTests.Insert(0, New RecentTest With {.FilePath = filePath})
        Do While recentTests.Count > MaximumRecentTests
            recentTests.RemoveAt(recentTests.Count - 1)
        Loop
    End Sub

    ''' <summary>
    ''' Removes every entry for the path (in any letter case), as for a file that can no longer be
    ''' opened.
    ''' </summary>
    Public Sub RemoveFromRecentDocuments(ByVal filePath As String)
        Dim recentTests As TCollection(Of RecentTest) = RadFormWorkspace.AppSettings.RecentTests
        For i As Integer = recentTests.Count - 1 To 0 Step -1
            If String.Equals(recentTests(i).FilePath, filePath, StringComparison.OrdinalIgnoreCase) Then recentTests.RemoveAt(i)
        Next
    End Sub

End Module
