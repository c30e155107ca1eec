' Holds an ordered list of RichTextSpan runs. ReadProperties looks under the iterator's current
' node for the first descendant element named prefix in the library's namespace, and turns each of
' its child elements into a span. Clone copies every span through that span's own shallow Clone,
' and Dispose disposes every span and then empties the list.
Imports System.Xml.XPath

Public Class RichTextSpanCollection
    Inherits ObjectModel.Collection(Of RichTextSpan)
    Implements IDisposable
    Implements ICloneable

    Public Sub ReadProperties(ByVal iterator As XPathNodeIterator, prefix As String)
        If iterator IsNot Nothing Then
            Dim myRichTextNavigator As XPathNavigator
            Dim myRichTextSpanNavigator As XPathNavigator
            Dim myIterator As XPathNodeIterator
            Dim myRichTextSpanIterator As XPathNodeIterator
            Dim myRichTextSpan As RichTextSpan = Nothing

            myRichTextNavigator = iterator.Current
            ' If no matching element exists, the collection is left unchanged. Only the first
            ' match is read, and any later matches are ignored.
            myIterator = myRichTextNavigator.SelectDescendants(prefix, "http://www.zallalor.com", True)
            If myIterator.Count = 0 Then
                Exit Sub
            End If
            myIterator.MoveNext()
            myRichTextSpanNavigator = myIterator.Current

            ' Each child element is passed to its own span in document order. Spans are appended,
            ' so the collection's existing items stay in place.
            myRichTextSpanIterator = myRichTextSpanNavigator.SelectChildren(XPathNodeType.Element)
            While myRichTextSpanIterator.MoveNext
                myRichTextSpan = New RichTextSpan
                myRichTextSpan.ReadProperties(myRichTextSpanIterator)
                Me.Add(myRichTextSpan)
            End While

        End If

    End Sub

    Public Function Clone() As Object Implements System.ICloneable.Clone
        Dim myClone As New RichTextSpanCollection

        If Items IsNot Nothing Then
            For Each myRichTextSpan As RichTextSpan In Items
                Try
                    ' A Nothing entry throws here, and the exception is swallowed, so Nothing
                    ' entries are simply absent from the clone.
                    myClone.Items.Add(DirectCast(myRichTextSpan.Clone, RichTextSpan))
                Catch ex As NullReferenceException
                End Try
            Next
        End If

        Return myClone
    End Function

    Private disposedValue As Boolean
    ' To detect redundant calls

    '        IDisposable
    Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
        ' Only the first call does any work; Nothing entries are skipped, and clearing afterwards
        ' keeps the disposed spans from being reused.
        If Not disposedValue Then
            If disposing Then
                For Each myItem As RichTextSpan In Me
                    If myItem IsNot Nothing Then
                        myItem.Dispose()
                    End If
                Next myItem
                Me.Clear()
            End If
        End If
        disposedValue = True
    End Sub

    Public Overloads Sub Dispose() Implements IDisposable.Dispose
        Me.Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

End Class
