''' <summary>
''' One drawable unit of a rich text line: a base character with any combining marks after it, with
''' its own font, color, position and size in unzoomed drawing units.
''' </summary>
Public Class RichTextCharacter
    Public Property Text As String = String.Empty
    Public Property Font As Font
    Public Property Color As Color
    Public Property Left As Decimal
    Public Property Top As Decimal
    Public Property Width As Decimal
    Public Property Height As Decimal
    Public Property FontAscentHeight As Integer
    ''' <summary>Vertical shift for superscript (positive) and subscript (negative).</summary>
    Public Property CharOffset As Decimal
    Public Property IsUnderlined As Boolean
    ''' <summary>Drawn as part of an answer line (blank) rather than as text.</summary>
    Public Property Underscore As Boolean
    Public Property IsBulleted As Boolean
End Class

Public Class RichTextCharacterCollection
    Inherits ObjectModel.Collection(Of RichTextCharacter)
End Class

''' <summary>
''' Where one wrapped line of a RichTextBox starts, how many characters it holds and how tall it is.
''' </summary>
Public Class TextLineStartAndLength
    Public Property SelectionStart As Integer
    Public Property SelectionLength As Integer
    Public Property LineHeight As Decimal
End Class
