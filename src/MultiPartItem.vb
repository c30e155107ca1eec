' Holds one question-and-answer part of an item: plain and rich text for each side with
' right-to-left flags, an image for each side, extra lines, marks and a keep-together flag. Each
' side's image has an "original" companion that ReadProperties rebuilds from the current image
' after loading, instead of reading it from XML. The instance treats all four images as its own:
' Clone gives the copy GetClonedImage results for them, and Dispose releases them and clears the
' fields.
Imports System.Drawing
Imports System.Xml.Serialization

<Serializable()>
Public Class MultiPartItem
    Implements IDisposable, ICloneable
    Private _textQuestionString As String = String.Empty
    Private _textQuestionRtf As String = String.Empty
    Private _textQuestionRtl As Boolean
    Private _textAnswerString As String = String.Empty
    Private _textAnswerRtf As String = String.Empty
    Private _textAnswerRtl As Boolean
    ''' <summary>
    ''' Assigning through the image properties only stores the reference; the previous image is
    ''' neither copied nor disposed there.
    ''' </summary>
    Private _questionImage As Image
    Private _questionOriginalImage As Image
    Private _answerImage As Image
    Private _answerOriginalImage As Image
    Private _extraLines As Integer
    ''' <summary>
    ''' A part is worth 1 mark unless changed; Decimal allows fractional marks such as 0.5.
    ''' </summary>
    Private _marks As Decimal = 1
    ''' <summary>
    ''' Parts start out kept together.
    ''' </summary>
    Private _keepTogether As Boolean = True
    Private disposedValue As Boolean ' To detect redundant calls

    Public Property TextQuestionString() As String
        Get
            Return _textQuestionString
        End Get
        Set(ByVal Value As String)
            _textQuestionString = Value
        End Set
    End Property

    Public Property TextQuestionRtf() As String
        Get
            Return _textQuestionRtf
        End Get
        Set(ByVal Value As String)
            _textQuestionRtf = Value
        End Set
    End Property

    Public Property TextQuestionRtl() As Boolean
        Get
            Return _textQuestionRtl
        End Get
        Set(ByVal Value As Boolean)
            _textQuestionRtl = Value
        End Set
    End Property

    Public Property TextAnswerString() As String
        Get
            Return _textAnswerString
        End Get
        Set(ByVal Value As String)
            _textAnswerString = Value
        End Set
    End Property

    Public Property TextAnswerRtf() As String
        Get
            Return _textAnswerRtf
        End Get
        Set(ByVal Value As String)
            _textAnswerRtf = Value
        End Set
    End Property

    Public Property TextAnswerRtl() As Boolean
        Get
            Return _textAnswerRtl
        End Get
        Set(ByVal Value As Boolean)
            _textAnswerRtl = Value
        End Set
    End Property

    Public Property QuestionImage() As Image
        Get
            Return _questionImage
        End Get
        Set(ByVal Value As Image)
            _questionImage = Value
        End Set
    End Property

    ''' <summary>
    ''' The XmlIgnore mark excludes this from XmlSerializer output; the value comes from
    ''' ReadProperties, which builds it from QuestionImage.
    ''' </summary>
    <XmlIgnore()>
    Public Property QuestionOriginalImage() As Image
        Get
            Return _questionOriginalImage
        End Get
        Set(ByVal Value As Image)
            _questionOriginalImage = Value
        End Set
    End Property

    Public Property AnswerImage() As Image
        Get
            Return _answerImage
        End Get
        Set(ByVal Value As Image)
            _answerImage = Value
        End Set
    End Property

    <XmlIgnore()>
    Public Property AnswerOriginalImage() As Image
        Get
            Return _answerOriginalImage
        End Get
        Set(ByVal Value As Image)
            _answerOriginalImage = Value
        End Set
    End Property

    ''' <summary>
    ''' With no access modifier this property is Public, the default for class members in Visual
    ''' Basic.
    ''' </summary>
    Property ExtraLines() As Integer
        Get
            Return _extraLines
        End Get
        Set(ByVal Value As Integer)
            _extraLines = Value
        End Set
    End Property

    Property Marks() As Decimal
        Get
            Return _marks
        End Get
        Set(ByVal value As Decimal)
            _marks = value
        End Set
    End Property

    Public Property KeepTogether As Boolean
        Get
            Return _keepTogether
        End Get
        Set(value As Boolean)
            _keepTogether = value
        End Set
    End Property

    ''' <summary>
    ''' Wraps the properties in an element named by prefix, so several parts can sit side by side
    ''' under different element names. The writer is used before any check, so it must not be
    ''' Nothing.
    ''' </summary>
    Friend Function WriteProperties(writer As System.Xml.XmlWriter, ByVal prefix As String) As System.Xml.XmlWriter
        ' Write the start element.
        writer.WriteStartElement(prefix)
        ' Write our properties under the object's name.
        writer = XmlUtilities.WriteProperties(writer, Me, String.Empty)
        ' Close the element.
        writer.WriteEndElement()
        Return writer
    End Function

    ''' <summary>
    ''' A Nothing iterator skips the read but still rebuilds the originals from whatever images are
    ''' already set. A side without an image keeps its current original untouched.
    ''' </summary>
    Public Sub ReadProperties(iterator As System.Xml.XPath.XPathNodeIterator)
        If Not iterator Is Nothing Then
            XmlUtilities.ReadProperties(iterator, Me)
        End If
        If Not QuestionImage Is Nothing Then
            ' The identity check stops the old original from being disposed when it is the same
            ' object as the current image, which would leave the image in use disposed.
            If Not QuestionOriginalImage Is Nothing AndAlso Not QuestionOriginalImage Is QuestionImage Then
                QuestionOriginalImage.Dispose()
            End If
            QuestionOriginalImage = ImageUtilities.GetClonedImage(QuestionImage)
        End If
        If Not AnswerImage Is Nothing Then
            If Not AnswerOriginalImage Is Nothing AndAlso Not AnswerOriginalImage Is AnswerImage Then
                AnswerOriginalImage.Dispose()
            End If
            AnswerOriginalImage = ImageUtilities.GetClonedImage(AnswerImage)
        End If
    End Sub

    ''' <summary>
    ''' MemberwiseClone copies every field, so the strings, numbers and flags need no more work.
    ''' Without the steps below, the clone's image fields would point at this instance's image
    ''' objects. Each image that is set is therefore replaced with a GetClonedImage result.
    ''' </summary>
    Public Function Clone() As Object Implements ICloneable.Clone
        Dim myClone As MultiPartItem = CType(MemberwiseClone, MultiPartItem)
        ' Deep copy reference type members.
        If Not QuestionImage Is Nothing Then
            myClone.QuestionImage = ImageUtilities.GetClonedImage(Me.QuestionImage)
        End If
        If Not QuestionOriginalImage Is Nothing Then
            myClone.QuestionOriginalImage = ImageUtilities.GetClonedImage(Me.QuestionOriginalImage)
        End If
        If Not AnswerImage Is Nothing Then
            myClone.AnswerImage = ImageUtilities.GetClonedImage(Me.AnswerImage)
        End If
        If Not AnswerOriginalImage Is Nothing Then
            myClone.AnswerOriginalImage = ImageUtilities.GetClonedImage(Me.AnswerOriginalImage)
        End If
        Return myClone
    End Function

    ' IDisposable
    Protected Overridable Sub Dispose(disposing As Boolean)
        ' The release runs only once per instance; later calls find the flag set and do nothing.
        If Not Me.disposedValue Then
            If disposing Then
                ' Each field is cleared after disposal so the properties return Nothing rather
                ' than a disposed image.
                If Not _questionImage Is Nothing Then
                    _questionImage.Dispose()
                    _questionImage = Nothing
                End If
                If Not _questionOriginalImage Is Nothing Then
                    _questionOriginalImage.Dispose()
                    _questionOriginalImage = Nothing
                End If
                If Not _answerImage Is Nothing Then
                    _answerImage.Dispose()
                    _answerImage = Nothing
                End If
                If Not _answerOriginalImage Is Nothing Then
                    _answerOriginalImage.Dispose()
                    _answerOriginalImage = Nothing
                End If

            End If
        End If
        Me.disposedValue = True
    End Sub

    ''' <summary>
    ''' Releases the images, then tells the garbage collector not to run a finalizer for this
    ''' instance.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
End Class
