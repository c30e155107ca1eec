Imports System.Collections.ObjectModel

''' <summary>
''' A page list that records each page's position in its Index as the page is added.
''' </summary>
Public Class SolutionPageCollection
    Inherits Collection(Of SolutionPage)
    Implements IDisposable
    Public Overloads Sub Add(item As SolutionPage)
        If item Is Nothing Then Throw New ArgumentNullException("item")

        MyBase.Add(item)
        ' Index is set only by this Add. Pages placed by Insert, or shifted by Remove, keep their
        ' earlier Index.
        item.Index = Me.Count - 1
    End Sub
#Region "IDisposable Support"
    Private disposedValue As Boolean ' To detect redundant calls

    ' IDisposable
    Protected Overridable Sub Dispose(disposing As Boolean)
        If Not disposedValue Then
            If disposing Then
                For Each myPage In Me
                    If Not myPage Is Nothing Then
                        myPage.Dispose()
                    End If
                Next
                ' The list is emptied after disposal, so no disposed page stays reachable through
                ' it.
                Me.Clear()
            End If
        End If
        disposedValue = True
    End Sub

    ' This code added by Visual Basic to correctly implement the disposable pattern.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(disposing As Boolean) above.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region
End Class
