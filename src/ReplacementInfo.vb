''' <summary>
''' Holds a replacement count together with RTF and plain text, both starting as empty strings
''' rather than Nothing.
''' </summary>
Public Class ReplacementInfo

    Public Property NumberOfReplacements As Integer

    Public Property RtfString As String = String.Empty

    Public Property Text As String = String.Empty


End Class
