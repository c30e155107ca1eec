' Holds one answer choice of a question: its plain and rich text, its reading direction, an
' optional image and whether it is marked as a key. Its state goes to and from XML through the
' shared XmlUtilities routines. After a read, OriginalImage is rebuilt from Image. Clone and
' Dispose both treat the two images as belonging to the item.
Imports System.Xml
Imports System.Xml.Serialization
Imports System.Xml.XPath
Imports ZallaLor.RalleFen.ImageUtilities
Imports ZallaLor.RalleFen.XmlUtilities
Imports ZallaLor.RalleFen.RichTextUtilities

<Serializable()> Public Class ChoiceItem
    Implements IDisposable, ICloneable

#Region "   Public Properties"
    Public Property Index As Integer
    Public Property Identity As String = String.Empty
    Public Property Key As String = String.Empty
    Public Property TextString As String = String.Empty
    Public Property TextRtf As String = String.Empty
    Public Property TextRtl As Boolean
    Public Property Image As Image
    ''' <summary>
    ''' Marked XmlIgnore; ReadProperties refills it from Image after a load.
    ''' </summary>
    <XmlIgnore> Public Property OriginalImage As Image
    Public Property SelectedKey As Boolean

    Public Property Active As Integer
    Public Property Locked As Boolean

    ''' <summary>
    ''' Derives the RTF from the same text so the plain and rich forms stay in step.
    ''' </summary>
    Public Sub ImportText(text As String)
        TextString = text
        TextRtf = TextToRtf(text)
    End Sub
#End Region

#Region "   Methods"
    Friend Function WriteProperties(writer As XmlWriter) As XmlWriter

        writer.WriteStartElement("ChoiceItem")
        writer = XmlUtilities.WriteProperties(writer, Me, String.Empty)
        writer.WriteEndElement()

        Return writer

    End Function

    ''' <summary>
    ''' A Nothing iterator leaves the current properties as they are, but OriginalImage is still
    ''' refreshed from any existing Image.
    ''' </summary>
    Public Sub ReadProperties(iterator As XPathNodeIterator)

        If iterator IsNot Nothing Then XmlUtilities.ReadProperties(iterator, Me)
        If Image IsNot Nothing Then OriginalImage = GetClonedImage(Image)

    End Sub

    Public Function Clone() As Object Implements ICloneable.Clone

        ' MemberwiseClone leaves the clone pointing at this item's image objects. Those references
        ' are then replaced through GetClonedImage, because Dispose on either item disposes
        ' whatever images it holds.
        Dim myClone As ChoiceItem = CType(Me.MemberwiseClone, ChoiceItem)

        If Image IsNot Nothing Then
            myClone.Image = GetClonedImage(Image)
        End If

        If OriginalImage IsNot Nothing Then
            myClone.OriginalImage = GetClonedImage(OriginalImage)
        End If

        Return myClone

    End Function
#End Region

#Region "   IDisposable Support"


    'http://msdn.microsoft.com/en-us/library/b1yfkh5e.aspx

    Private disposedValue As Boolean = False        ' To detect redundant calls

    ''' <summary>
    ''' Disposes and clears both images only on an explicit Dispose call. The flag keeps a second
    ''' call from disposing them again.
    ''' </summary>
    Protected Overridable Sub Dispose(disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then

                If _image IsNot Nothing Then
                    _image.Dispose()
                    _image = Nothing
                End If

                If _originalImage IsNot Nothing Then
                    _originalImage.Dispose()
                    _originalImage = Nothing
                End If

            End If
        End If
        Me.disposedValue = True
    End Sub

#Region " IDisposable Support "
    ' IMPORTANT: DO NOT CHANGE THIS CODE.
    ' This code is added by Visual Basic to correctly 
    ' implement the disposable pattern.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code. Put cleanup code in
        ' Dispose(ByVal disposing As Boolean) above.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region
#End Region

End Class
