Namespace Global.ZallaLor.AYTRichTextBoxPrintControl

    ''' <summary>
    ''' The program's rich text box: RapidSpell's as-you-type box, which underlines misspelt words.
    ''' MyAytRichTextBox builds on it.
    ''' </summary>
    Public Class RichTextBoxControl
        Inherits Keyoti.RapidSpell.AYTRichTextBox

        ''' <summary>
        ''' The index of the first character shown, the one at the top left of the box.
        ''' </summary>
        Public Function GetFirstVisibleCharIndex() As Integer
            Return GetCharIndexFromPosition(New Point(1, 1))
        End Function

        ''' <summary>
        ''' On a new size, and when shown again, the box lays its text out again, with no font taken
        ''' as kerned (see MonoRichTextBox.LayOutAgain).
        ''' </summary>
        Protected Overrides Sub OnSizeChanged(e As EventArgs)
            MyBase.OnSizeChanged(e)
            ZallaLor.RalleFen.MonoRichTextBox.LayOutAgain(Me)
        End Sub

        Protected Overrides Sub OnVisibleChanged(e As EventArgs)
            MyBase.OnVisibleChanged(e)
            If Visible Then ZallaLor.RalleFen.MonoRichTextBox.LayOutAgain(Me)
        End Sub

        ''' <summary>
        ''' The box's RTF. Given new RTF, the box lays its text out again, as on a new size.
        ''' </summary>
        Public Shadows Property Rtf As String
            Get
                Return MyBase.Rtf
            End Get
            Set(value As String)
                MyBase.Rtf = value
                ZallaLor.RalleFen.MonoRichTextBox.LayOutAgain(Me)
            End Set
        End Property

    End Class

End Namespace
