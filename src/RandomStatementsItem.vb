''' <summary>
''' The plain and rich text are set separately; nothing here keeps them in sync.
''' </summary>
Public Class RandomStatementsItem


  Private _isFalse As Boolean
  ''' <summary>
  ''' Defaults to False, so a new item counts as a true statement until set.
  ''' </summary>
  Public Property IsFalse() As Boolean
    Get
      Return _isFalse
    End Get
    Set(ByVal value As Boolean)
      _isFalse = value
    End Set
  End Property
  ''' <summary>
  ''' Starts empty, but the setter stores any value, Nothing included.
  ''' </summary>
  Private _richText As String = String.Empty
  ''' <summary>
  '''     Gets or sets the rich text content.
  ''' </summary>
  ''' <value>
  '''   The rich text content.
  ''' </value>
  Public Property RichText() As String
    Get
      Return _richText
    End Get
    Set(ByVal value As String)
      _richText = value
    End Set
  End Property

 

  Private _text As String = String.Empty
  ''' <summary>
  '''     Gets or sets the plain text content.
  ''' </summary>
  ''' <value>
  '''     The plain text content.
  ''' </value>
  Public Property Text() As String
    Get
      Return _text
    End Get
    Set(ByVal value As String)
      _text = value
    End Set
  End Property

  
  

End Class
