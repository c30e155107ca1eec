' Holds the numbering style for the secondary elements of matching questions and moves it to and
' from a Matching XML element. The question item properties call WriteProperties and
' ReadProperties, so this element sits nested inside their QuestionItems element.
Option Explicit On
Option Strict On
Imports System.Xml
Imports ZallaLor.RalleFen.Enumerations
Imports System.ComponentModel

Public Class AnswerSheetMatchingProperties
    Implements IDisposable


    ''' <summary>
    ''' Starts as Lowercase until it is set or read.
    ''' </summary>
    Private _secondaryElementNumberingStyle As NumberingStyleEnumeration = NumberingStyleEnumeration.Lowercase
    <Browsable(True)>
    Public Property SecondaryElementNumberingStyle() As NumberingStyleEnumeration
        Get
            Return _secondaryElementNumberingStyle
        End Get
        Set(value As NumberingStyleEnumeration)
            _secondaryElementNumberingStyle = value
        End Set
    End Property

    Friend Function WriteProperties(ByVal writer As XmlWriter) As XmlWriter
        ' If there is no writer, nothing is written and Nothing is returned, so callers that chain
        ' the returned writer just pass it along.
        If writer IsNot Nothing Then
            writer.WriteStartElement("Matching", "http://www.zallalor.com")
            writer = XmlUtilities.WriteProperties(writer, Me, String.Empty)
            writer.WriteEndElement()
        End If

        Return writer
    End Function
    Friend Function ReadProperties(iterator As XPath.XPathNodeIterator) As Boolean
        ' Cloning leaves the caller's iterator where it was, so the same iterator can then be
        ' passed to the other readers.
        XmlUtilities.ReadProperties(iterator.Clone(), Me, "Matching")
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
