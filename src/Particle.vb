' Abstract base for the items a column's ParticleCollection draws, holding three flags for
' answer-key and evaluation handling. Draw and DrawObscuredText do nothing here and are the points
' that subclasses override. ParticleCollection.Draw calls Draw on every particle and, when
' printing, calls DrawObscuredText on those with IsEvaluationItem set.
Imports System.Xml.Serialization
Imports System.Drawing.Drawing2D
Imports ZallaLor.RalleFen.Enumerations

<Serializable()> _
Public MustInherit Class Particle
    Implements IDisposable


    Private _isAnswerKey As Boolean
    Public Property IsAnswerKey() As Boolean
        Get
            Return _isAnswerKey
        End Get
        Set(ByVal Value As Boolean)
            _isAnswerKey = Value
        End Set
    End Property

    Private _isHideOnKey As Boolean
    Public Property IsHideOnKey() As Boolean
        Get
            Return _isHideOnKey
        End Get
        Set(ByVal Value As Boolean)
            _isHideOnKey = Value
        End Set
    End Property

    ''' <summary>
    ''' ParticleCollection.Draw reads this to choose which particles get a DrawObscuredText pass
    ''' when drawing to a printer.
    ''' </summary>
    Private _isEvaluationItem As Boolean
    Public Property IsEvaluationItem() As Boolean
        Get
            Return _isEvaluationItem
        End Get
        Set(ByVal value As Boolean)
            _isEvaluationItem = value
        End Set
    End Property

    ''' <summary>
    ''' Because the constructor is Friend, only code in the same assembly can derive from this
    ''' class.
    ''' </summary>
    Friend Sub New()

    End Sub


    Friend Overridable Sub Draw(ByVal myGraphics As Graphics, ByVal zoom As Decimal, ByVal leftOffset As Integer, ByVal topOffset As Integer, ByVal objStringFormat As StringFormat, ByVal key As Boolean, ByVal drawToPrinter As Boolean)

    End Sub

    ''' <summary>
    ''' zoom is a Single here; ParticleCollection converts its Decimal zoom with CSng before
    ''' calling.
    ''' </summary>
    Friend Overridable Sub DrawObscuredText(graphics As Graphics, zoom As Single, offsetLeft As Integer, offsetTop As Integer)

    End Sub


#Region " IDisposable Support "
    ' Do not change or add Overridable to these methods.
    ' Put cleanup code in Dispose(ByVal disposing As Boolean).
    Private disposedValue As Boolean ' To detect redundant calls

    ''' <summary>
    ''' The base class has no resources of its own and only records disposedValue; this is the hook
    ''' for derived classes to release theirs.
    ''' </summary>
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then

            End If
        End If
        Me.disposedValue = True
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(ByVal disposing As Boolean) above.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region

End Class
