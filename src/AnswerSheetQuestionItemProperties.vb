' Groups the multiple choice, matching and statements settings of question items and writes them
' as one QuestionItems element. This class's own properties come first, then each child writes its
' own nested element in the order Matching, MultipleChoice, Statements. Reading locates that same
' QuestionItems element and lets each child find its element beneath it. Dispose passes disposal
' on to the three children.
Option Explicit On
Option Strict On
Imports System.Xml

Public Class AnswerSheetQuestionItemProperties
    Implements IDisposable

    ''' <summary>
    ''' Each child is created with the instance, and the write and read calls below call into them
    ''' directly.
    ''' </summary>
    Public Property MultipleChoice As New AnswerSheetMultipleChoiceProperties

    Public Property Matching As New AnswerSheetMatchingProperties

    Public Property Statements As New AnswerSheetStatementsProperties


    Public Function WriteProperties(ByVal writer As XmlWriter) As XmlWriter
        If writer IsNot Nothing Then
            writer.WriteStartElement("QuestionItems", "http://www.zallalor.com")
            ' Write the globals first
            writer = XmlUtilities.WriteProperties(writer, Me, String.Empty)
            writer = Me.Matching.WriteProperties(writer)
            writer = Me.MultipleChoice.WriteProperties(writer)
            writer = Me.Statements.WriteProperties(writer)
            writer.WriteEndElement()

        End If

        Return writer
    End Function
    Friend Function ReadProperties(iterator As XPath.XPathNodeIterator) As Boolean
        XmlUtilities.ReadProperties(iterator.Clone(), Me, "QuestionItems")
        ' Moves to the QuestionItems child of the current node, so the children search below it
        ' rather than at the outer level.
        Dim clippedIterator = iterator.Current.SelectChildren("QuestionItems", "http://www.zallalor.com")
        clippedIterator.MoveNext()

        ' One clone is shared by all three readers; Matching and Statements clone it again before
        ' reading.
        Dim cloned = clippedIterator.Clone
        Me.Matching.ReadProperties(cloned)
        Me.MultipleChoice.ReadProperties(cloned)
        Me.Statements.ReadProperties(cloned)

        Return True
    End Function

    Protected Overridable Sub Dispose(disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
                ' These are the backing fields of the auto-properties above. Each child is
                ' disposed only once, because disposedValue is set afterwards.
                If Me._matching IsNot Nothing Then Me._matching.Dispose()
                If Me._multipleChoice IsNot Nothing Then Me._multipleChoice.Dispose()
                If Me._statements IsNot Nothing Then Me._statements.Dispose()

            End If
        End If
        Me.disposedValue = True
    End Sub

    Private disposedValue As Boolean ' To detect redundant calls

    ' This code added by Visual Basic to correctly implement the disposable pattern.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(disposing As Boolean) above.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

End Class
