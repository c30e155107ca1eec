''' <summary>
''' Makes the text editor's thesaurus dialog in the program's dialog style: the system message box
''' face at a fixed 9 pt, centred on the editor.
''' </summary>
Public Class CustomThesaurusDialogProvider
    Inherits Keyoti.Thesaurus.Windows.DefaultDialogFormProvider

    Public Overrides Function CreateDialogForm() As Form
        Dim dialogForm As Form = MyBase.CreateDialogForm()
        Dim messageBoxFont As Font = SystemFonts.MessageBoxFont
        dialogForm.Font = New Font(messageBoxFont.Name, 9, messageBoxFont.Style)
        dialogForm.StartPosition = FormStartPosition.CenterParent
        Return dialogForm
    End Function

End Class
