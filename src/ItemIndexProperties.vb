''' <summary>
''' Pairs an index with a number as two plain read-write integers; the constructor sets both through
''' the properties, and nothing checks or relates their values.
''' </summary>
Public Class ItemIndexProperties
    Private _index As Integer
    Private _number As Integer

    Public Property Index() As Integer
        Get
            Return _index
        End Get
        Set(ByVal Value As Integer)
            _index = Value
        End Set
    End Property

    Public Property Number() As Integer
        Get
            Return _number
        End Get
        Set(ByVal Value As Integer)
            _number = Value
        End Set
    End Property

    Public Sub New(myIndex As Integer, myNumber As Integer)
        Index = myIndex
        Number = myNumber
    End Sub
End Class
