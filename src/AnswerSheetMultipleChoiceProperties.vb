' Holds the multiple choice options for the answer sheet: a flag for alternate numbering and a
' lettering format that starts as Normal. It moves them between these properties and a
' MultipleChoice XML element. The question item properties write this element between the Matching
' and Statements elements and read it from the same parent.
Option Explicit On
Option Strict On
Imports System.Xml
Imports ZallaLor.RalleFen.Enumerations

Public Class AnswerSheetMultipleChoiceProperties
    Implements IDisposable

    Private _alternateNumbering As Boolean
    Public Property AlternateNumbering() As Boolean
        Get
            Return _alternateNumbering
        End Get
        Set(ByVal value As Boolean)
            _alternateNumbering = value
        End Set
    End Property

    Private _lettering As MultipleChoiceLetteringFormatEnumeration = MultipleChoiceLetteringFormatEnumeration.Normal
    Public Property Lettering() As MultipleChoiceLetteringFormatEnumeration
        Get
            Return _lettering
        End Get
        Set(value As MultipleChoiceLetteringFormatEnumeration)
            _lettering = value
        End Set
    End Property

    Public Function WriteProperties(ByVal writer As XmlWriter) As XmlWriter

        ' If there is no writer, nothing is written and Nothing is returned, so a chained writer
        ' passes straight through.
        If writer IsNot Nothing Then
            writer.WriteStartElement("MultipleChoice", "http://www.zallalor.com")
            writer = XmlUtilities.WriteProperties(writer, Me, String.Empty)
            writer.WriteEndElement()
        End If

        Return writer
    End Function

    Public Function ReadProperties(iterator As XPath.XPathNodeIterator) As Boolean
        ' The iterator is passed as received, not cloned. The question item properties hand in a
        ' clone that they also share with the Matching and Statements readers.
        XmlUtilities.ReadProperties(iterator, Me, "MultipleChoice")
        Return True
    End Function

    Protected Overridable Sub Dispose(disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
            End If
        End If
        ' This is set after the check, so repeated calls do nothing more. This class owns no
        ' resource to release.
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
