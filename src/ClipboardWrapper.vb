Imports System.Runtime.InteropServices

''' <summary>
''' Text on the clipboard. Another program holding the clipboard makes the calls fail with an
''' ExternalException; the clipboard is then taken as holding nothing and a copy is not made.
''' </summary>
Public Module ClipboardWrapper

    ''' <summary>
    ''' True when the clipboard holds text in any of the text formats (Unicode, ANSI or RTF).
    ''' </summary>
    Public Function ContainsAnyText() As Boolean
        Try
            Return Clipboard.ContainsText(TextDataFormat.UnicodeText) OrElse Clipboard.ContainsText(TextDataFormat.Text) OrElse
                Clipboard.ContainsText(TextDataFormat.Rtf)
        Catch ex As ExternalException
            Return False
        End Try
    End Function

    Public Function ContainsRtf() As Boolean
        Try
            Return Clipboard.ContainsText(TextDataFormat.Rtf)
        Catch ex As ExternalException
            Return False
        End Try
    End Function

    ''' <summary>
    ''' The clipboard's plain text, Unicode if present and ANSI otherwise; String.Empty when none.
    ''' </summary>
    Public Function GetAnyText() As String
        Try
            If Clipboard.ContainsText(TextDataFormat.UnicodeText) Then Return Clipboard.GetText(TextDataFormat.UnicodeText)
            Return Clipboard.GetText(TextDataFormat.Text)
        Catch ex As ExternalException
            Return String.Empty
        End Try
    End Function

    Public Function GetRtf() As String
        Try
            Return Clipboard.GetText(TextDataFormat.Rtf)
        Catch ex As ExternalException
            Return String.Empty
        End Try
    End Function

    ''' <summary>
    ''' Puts the text on the clipboard; empty text leaves the clipboard as it is.
    ''' </summary>
    Public Sub SetText(ByVal text As String)
        If String.IsNullOrEmpty(text) Then Exit Sub
        Try
            Clipboard.SetText(text)
        Catch ex As ExternalException
        End Try
    End Sub

End Module
