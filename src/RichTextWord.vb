''' <summary>
''' Stores one word of rich text as it is measured and placed. It holds the word's selection range
''' in the source text, its RTF and plain text, its font and color, and its box (left, top, width,
''' height). It also holds the height of its line and flags for starting a new line and for
''' underline. The class has no logic of its own: every setter stores the value as given, with no
''' range or null check, so keeping the fields consistent is up to whoever fills them. Dispose only
''' sets a flag and releases nothing, the held Font included.
''' </summary>
Public Class RichTextWord
    Implements IDisposable

#Region "Variables And Properties"

    ''' <summary>
    ''' Start and length are stored independently, so nothing ties them to the length of Text or
    ''' Rtf.
    ''' </summary>
    Private _selectionStart As Integer
    Public Property SelectionStart() As Integer
        Get
            Return _selectionStart
        End Get
        Set(ByVal value As Integer)
            _selectionStart = value
        End Set
    End Property

    Private _selectionLength As Integer
    Public Property SelectionLength() As Integer
        Get
            Return _selectionLength
        End Get
        Set(ByVal value As Integer)
            _selectionLength = value
        End Set
    End Property

    Private _rtf As String = String.Empty
    Public Property Rtf() As String
        Get
            Return _rtf
        End Get
        Set(ByVal value As String)
            _rtf = value
        End Set
    End Property

    Private _text As String = String.Empty
    Public Property Text() As String
        Get
            Return _text
        End Get
        Set(ByVal value As String)
            _text = value
        End Set
    End Property

    ''' <summary>
    ''' No default, so Font is Nothing until assigned, while Rtf and Text start as empty strings.
    ''' </summary>
    Private _font As Font
    Public Property Font() As Font
        Get
            Return _font
        End Get
        Set(ByVal value As Font)
            _font = value
        End Set
    End Property

    Private _color As Color
    Public Property Color() As Color
        Get
            Return _color
        End Get
        Set(ByVal value As Color)
            _color = value
        End Set
    End Property

    Private _left As Decimal
    Public Property Left() As Decimal
        Get
            Return _left
        End Get
        Set(ByVal value As Decimal)
            _left = value
        End Set
    End Property

    Private _top As Decimal
    Public Property Top() As Decimal
        Get
            Return _top
        End Get
        Set(ByVal value As Decimal)
            _top = value
        End Set
    End Property

    Private _width As Decimal
    Public Property Width() As Decimal
        Get
            Return _width
        End Get
        Set(ByVal value As Decimal)
            _width = value
        End Set
    End Property

    Private _height As Decimal
    Public Property Height() As Decimal
        Get
            Return _height
        End Get
        Set(ByVal value As Decimal)
            _height = value
        End Set
    End Property

    Private _lineHeight As Decimal
    Public Property LineHeight() As Decimal
        Get
            Return _lineHeight
        End Get
        Set(ByVal value As Decimal)
            _lineHeight = value
        End Set
    End Property

    Private _isNewLine As Boolean
    Public Property IsNewLine() As Boolean
        Get
            Return _isNewLine
        End Get
        Set(ByVal value As Boolean)
            _isNewLine = value
        End Set
    End Property

    Private _isUnderLined As Boolean
    Public Property IsUnderLined() As Boolean
        Get
            Return _isUnderLined
        End Get
        Set(ByVal value As Boolean)
            _isUnderLined = value
        End Set
    End Property

    ''' <summary>
    ''' An Integer, unlike the Decimal geometry above, so it holds whole units only.
    ''' </summary>
    Private _fontAscentHeight As Integer
    Public Property FontAscentHeight() As Integer
        Get
            Return _fontAscentHeight
        End Get
        Set(ByVal value As Integer)
            _fontAscentHeight = value
        End Set
    End Property

#End Region

#Region "Sub New"

#End Region ' Sub New

#Region "Methods"

    ' To detect redundant calls
    Private disposedValue As Boolean

    ' IDisposable
    Protected Overridable Sub Dispose(disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
            End If
        End If
        ' The flag is set even when disposing is False, so a repeated call does nothing further.
        Me.disposedValue = True
    End Sub

    ' This code added by Visual Basic to correctly implement the disposable pattern.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code. Put cleanup code in Dispose(disposing As Boolean) above.
        Dispose(True)
        ' The class declares no finalizer, so this call only matters for finalizers declared in
        ' subclasses.
        GC.SuppressFinalize(Me)
    End Sub

#End Region

End Class
