' Holds one run of rich text, meaning its text, font, colour and two integer offsets. Its
' properties are filled from an XPath node through XmlUtilities.ReadProperties. Clone is a shallow
' memberwise copy, so a clone shares the original's Font object. Dispose disposes that Font, so
' disposing either copy disposes the font they share.
Imports System.Drawing
Imports System.Xml.XPath
Imports System.ComponentModel

Public Class RichTextSpan
    Implements IDisposable
    Implements ICloneable
    <Browsable(True)>
    Public Property Text As String = String.Empty
    <Browsable(True)>
    Public Property Font As Font
    <Browsable(True)>
    Public Property Color As Color
    <Browsable(True)>
    Public Property CharOffset As Integer
    <Browsable(True)>
    Public Property BaselineOffset As Integer

    ''' <summary>
    ''' A Nothing iterator leaves every property unchanged.
    ''' </summary>
    Public Sub ReadProperties(ByVal iterator As XPathNodeIterator)
        If iterator IsNot Nothing Then
            XmlUtilities.ReadProperties(iterator, Me)
        End If
    End Sub

    Public Function Clone() As Object Implements System.ICloneable.Clone
        Dim myClone As RichTextSpan = MemberwiseClone()
        Return myClone
    End Function
    Private disposedValue As Boolean
    ' To detect redundant calls

    '        IDisposable
    Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
        If Not disposedValue Then
            If disposing Then
                If Font IsNot Nothing Then
                    Font.Dispose()
                End If
            End If
        End If
        disposedValue = True
    End Sub

    Public Overloads Sub Dispose() Implements IDisposable.Dispose
        Me.Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

End Class
