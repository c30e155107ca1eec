''' <summary>
''' Holds a checklist entry's checked flag plus plain and rich text, stored separately; setting one
''' text never updates the other.
''' </summary>
Public Class RandomChecklistItem

    Private _checked As Boolean
    ''' <summary>
    ''' Text fields start empty, not Nothing; setters store any value unchanged.
    ''' </summary>
    Private _richText As String = String.Empty
    Private _text As String = String.Empty

	Public Property [Checked] As Boolean
		Get
			Return _checked
		End Get
		Set
            _checked = Value
        End Set
    End Property

	Public Property RichText As String
		Get
			Return _richText
		End Get
		Set(value As String)
            _richText = value
        End Set
    End Property

	Public Property Text As String
		Get
			Return _text
		End Get
		Set(value As String)
            _text = value
        End Set
    End Property
End Class
