Imports Telerik.WinControls.UI

''' <summary>
''' Chooses the face, size and style for the selected text. MyFont holds the starting font, or
''' Nothing when the selection mixes fonts (the dialog then starts from its own font), and after OK
''' the chosen font.
''' </summary>
Public Class FormFontEditor

    Public Property MyFont As Font

    Public Sub New()
        InitializeComponent()
        For Each family As FontFamily In FontFamily.Families
            ListBoxFonts.Items.Add(family.Name)
        Next
    End Sub

    Private Sub FormFontEditor_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim startFont As Font = If(MyFont, Font)
        ListBoxFonts.SelectedItem = startFont.Name
        RadSpinEditorSize.Value = CDec(startFont.Size)
        CheckBoxBold.Checked = startFont.Bold
        CheckBoxItalic.Checked = startFont.Italic
        CheckBoxUnderline.Checked = startFont.Underline
        CheckBoxStrikeout.Checked = startFont.Strikeout
        ShowPreview(Me, EventArgs.Empty)
    End Sub

    Private Sub ShowPreview(sender As Object, e As EventArgs) Handles ListBoxFonts.SelectedIndexChanged, RadSpinEditorSize.ValueChanged,
        CheckBoxBold.ToggleStateChanged, CheckBoxItalic.ToggleStateChanged, CheckBoxUnderline.ToggleStateChanged, CheckBoxStrikeout.ToggleStateChanged
        LabelPreview.Font = ChosenFont()
    End Sub

    ''' <summary>
    ''' The chosen font; a face that lacks the chosen style falls back to a safe one.
    ''' </summary>
    Private Function ChosenFont() As Font
        Dim style As FontStyle = FontStyle.Regular
        If CheckBoxBold.Checked Then style = style Or FontStyle.Bold
        If CheckBoxItalic.Checked Then style = style Or FontStyle.Italic
        If CheckBoxUnderline.Checked Then style = style Or FontStyle.Underline
        If CheckBoxStrikeout.Checked Then style = style Or FontStyle.Strikeout
        Dim fontName As String = If(ListBoxFonts.SelectedItem Is Nothing, Font.Name, ListBoxFonts.SelectedItem.ToString)
        Return FontUtilities.GetSafeFont(fontName, CSng(RadSpinEditorSize.Value), style)
    End Function

    Private Sub ButtonOk_Click(sender As Object, e As EventArgs) Handles ButtonOk.Click
        MyFont = ChosenFont()
        DialogResult = DialogResult.OK
    End Sub

End Class
