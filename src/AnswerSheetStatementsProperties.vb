Option Explicit On
Option Strict On
Imports System.Xml

''' <summary>
''' Answer sheet settings for true/false statements: the two column header texts, "T" and "F" by
''' default.
''' </summary>
Public Class AnswerSheetStatementsProperties
    Implements IDisposable

    Public Property Header1 As String = "T"
    Public Property Header2 As String = "F"
    ''' <summary>
    ''' Writes one Statements element. A Nothing writer writes nothing and is returned as is.
    ''' </summary>
    Public Function WriteProperties(ByVal writer As XmlWriter) As XmlWriter
        If writer IsNot Nothing Then
            writer.WriteStartElement("Statements", "http://www.zallalor.com")
            writer = XmlUtilities.WriteProperties(writer, Me, String.Empty)
            writer.WriteEndElement()

        End If

        Return writer
    End Function
    Friend Function ReadProperties(iterator As Xml.XPath.XPathNodeIterator) As Boolean
        ' The clone keeps the caller's iterator position. The name must match the element written
        ' above.
        XmlUtilities.ReadProperties(iterator.Clone(), Me, "Statements")
        Return True
    End Function

    Protected Overridable Sub Dispose(disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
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
