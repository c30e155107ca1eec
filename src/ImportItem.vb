''' <summary>
''' One question as read from an import file, before FormImport turns it into a test item: the
''' question text, its answer lines, the correct answer, the type named in the file, the notes,
''' the points and (GIFT) the raw text between the braces. Text parts start as String.Empty,
''' because the readers append to them and read their length.
''' </summary>
Public Class ImportItem
    Public Property Question As String = String.Empty
    Public Property Answers As New MyCollections.TCollection(Of ImportItemAnswer)
    ''' <summary>
    ''' The answer as the file writes it, for example the letter of an Aiken ANSWER line.
    ''' </summary>
    Public Property CorrectAnswer As String = String.Empty
    ''' <summary>
    ''' Empty means multiple choice (or true/false); otherwise the file's type, such as "MT".
    ''' </summary>
    Public Property MyType As String = String.Empty
    Public Property Info As String = String.Empty
    ''' <summary>
    ''' A question without a Points line keeps 1, the marks of a new test item.
    ''' </summary>
    Public Property Points As Integer = 1
    Public Property AnswerBlock As String = String.Empty
End Class

''' <summary>
''' One answer line of an imported question, as read (letters and markers are stripped later).
''' </summary>
Public Class ImportItemAnswer
    Public Property Text As String = String.Empty
End Class
