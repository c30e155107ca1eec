''' <summary>
''' Solutions Table Rows
''' </summary>
<System.Serializable()> _
Public Class SolutionTableRow
    Implements ICloneable
    Implements IDisposable

    ''' <summary>
    ''' The height
    ''' </summary>
    Private _height As Integer = 70
    ''' <summary>
    ''' Gets or sets the height.
    ''' </summary>
    ''' <value>The height.</value>
    Public Property Height() As Integer
        Get
            ' New rows start with a height of 70.
            Return Me._height
        End Get
        Set(ByVal value As Integer)
            Me._height = value
        End Set
    End Property

    ''' <summary>
    ''' The width
    ''' </summary>
    Private _width As Integer
    ''' <summary>
    ''' Gets or sets the width.
    ''' </summary>
    ''' <value>The width.</value>
    Public Property Width() As Integer
        Get
            Return Me._width
        End Get
        Set(ByVal value As Integer)
            Me._width = value
        End Set
    End Property

    ''' <summary>
    ''' Overridden Clone Method
    ''' </summary>
    ''' <returns>Object.</returns>
    Public Function Clone() As Object Implements ICloneable.Clone

        ' MemberwiseClone gives a shallow copy. That is a full copy only while the class holds
        ' value fields; a reference field added later would be shared between original and clone.
        Dim table As SolutionTableRow = CType(Me.MemberwiseClone(), SolutionTableRow)
        Return table

    End Function

#Region "IDisposable Support"
    Private disposedValue As Boolean ' To detect redundant calls

    ' IDisposable
    Protected Overridable Sub Dispose(disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
                ' dispose managed state (managed objects).
            End If
        End If
        Me.disposedValue = True
    End Sub

    ' This code added by Visual Basic to correctly implement the disposable pattern.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(disposing As Boolean) above.
        Dispose(True)
        ' No finalizer is declared here, so this call only matters for a subclass that adds one.
        GC.SuppressFinalize(Me)
    End Sub

#End Region

End Class
